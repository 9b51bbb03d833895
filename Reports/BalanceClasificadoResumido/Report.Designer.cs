// The report's InitializeComponent, in the generator's form: settings, data sources, pages, bands, texts, events and totals.
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region StiReport Designer generated code - do not modify
        /// <summary>
        /// Report settings, data sources, variables and the components of Page1 (Activos).
        /// </summary>
        private void InitializeComponent()
        {
            this.sp_conBalanceClasResActivos = new sp_conBalanceClasResActivosDataSource();
            this.sp_conBalanceClasResPasivos = new sp_conBalanceClasResPasivosDataSource();
            this.sp_Registro_Sel = new sp_Registro_SelDataSource();
            this.sp_conBalanceClasResResultado = new sp_conBalanceClasResResultadoDataSource();
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "mes", "mes", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "periodo", "periodo", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "unegocio", "unegocio", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RutEmpresa", "RutEmpresa", "", typeof(System.String), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "identificadorEmp", "identificadorEmp", "", typeof(System.String), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "acumulado", "acumulado", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.NeedsCompiling = false;
            this.EngineVersion = Stimulsoft.Report.Engine.StiEngineVersion.EngineV2;
            this.ReferencedAssemblies = new System.String[] {
                    "System.Dll",
                    "System.Drawing.Dll",
                    "System.Windows.Forms.Dll",
                    "System.Data.Dll",
                    "System.Xml.Dll",
                    "Stimulsoft.Controls.Dll",
                    "Stimulsoft.Base.Dll",
                    "Stimulsoft.Report.Dll"};
            this.ReportAlias = "Report";
            this.ReportName = "Report";
            this.ReportUnit = Stimulsoft.Report.StiReportUnitType.Centimeters;
            this.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.CSharp;
            Page1 = new Stimulsoft.Report.Components.StiPage();
            Page1.Guid = null;
            Page1.Name = "Page1";
            Page1.PageHeight = 27.94;
            Page1.PageWidth = 21.59;
            Page1.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            Page1.Margins = new Stimulsoft.Report.Components.StiMargins(1.3, 1.29, 1, 1);
            Page1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Page1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Page1_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            Page1_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            Page1_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(50, 0, 0, 0));
            PageHeaderBand1 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            PageHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 19, 2);
            PageHeaderBand1.Name = "PageHeaderBand1";
            PageHeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PageHeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text73 = new Stimulsoft.Report.Components.StiText();
            Text73.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text73.Name = "Text73";
            Text73.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text73__GetValue);
            Text73.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text73.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text73.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text73.Font = new System.Drawing.Font("Arial", 8F);
            Text73.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text73.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text73.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text73.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text1 = new Stimulsoft.Report.Components.StiText();
            Text1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 4.6, 0.4);
            Text1.Name = "Text1";
            Text1.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text1__GetValue);
            Text1.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text1.Font = new System.Drawing.Font("Arial", 8F);
            Text1.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text1.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text1.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text1.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text20 = new Stimulsoft.Report.Components.StiText();
            Text20.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2, 0.05, 4.6, 0.4);
            Text20.Name = "Text20";
            Text20.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text20__GetValue);
            Text20.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text20.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text20.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text20.Font = new System.Drawing.Font("Arial", 8F);
            Text20.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text20.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text20.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text5 = new Stimulsoft.Report.Components.StiText();
            Text5.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.8, 0.05, 4.6, 0.4);
            Text5.Name = "Text5";
            Text5.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text5__GetValue);
            Text5.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text5.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text5.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text5.Font = new System.Drawing.Font("Arial", 8F);
            Text5.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text5.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text5.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text6 = new Stimulsoft.Report.Components.StiText();
            Text6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text6.Name = "Text6";
            Text6.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text6__GetValue);
            Text6.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text6.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text6.Font = new System.Drawing.Font("Arial", 8F);
            Text6.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text6.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text6.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text19 = new Stimulsoft.Report.Components.StiText();
            Text19.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.55, 6, 0.4);
            Text19.Name = "Text19";
            Text19.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text19__GetValue);
            Text19.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text19.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text19.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text19.Font = new System.Drawing.Font("Arial", 8F);
            Text19.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text19.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text19.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text48 = new Stimulsoft.Report.Components.StiText();
            Text48.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.55, 4.6, 0.4);
            Text48.Name = "Text48";
            Text48.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text48__GetValue);
            Text48.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text48.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text48.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text48.Font = new System.Drawing.Font("Arial", 8F);
            Text48.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text48.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text48.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text22 = new Stimulsoft.Report.Components.StiText();
            Text22.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.05, 4.6, 0.4);
            Text22.Name = "Text22";
            Text22.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text22__GetValue);
            Text22.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text22.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text22.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text22.Font = new System.Drawing.Font("Arial", 8F);
            Text22.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text22.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text22.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text23 = new Stimulsoft.Report.Components.StiText();
            Text23.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 1.05, 4.6, 0.4);
            Text23.Name = "Text23";
            Text23.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text23__GetValue);
            Text23.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text23.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text23.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text23.Font = new System.Drawing.Font("Arial", 8F);
            Text23.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text23.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text23.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text27 = new Stimulsoft.Report.Components.StiText();
            Text27.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2, 1.05, 6, 0.4);
            Text27.Name = "Text27";
            Text27.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text27__GetValue);
            Text27.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text27.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text27.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text27.Font = new System.Drawing.Font("Arial", 8F);
            Text27.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text27.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text27.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text119 = new Stimulsoft.Report.Components.StiText();
            Text119.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.55, 4.6, 0.4);
            Text119.Name = "Text119";
            Text119.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text119__GetValue);
            Text119.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text119.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text119.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text119.Font = new System.Drawing.Font("Arial", 8F);
            Text119.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text119.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text119.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            HeaderBand1 = new Stimulsoft.Report.Components.StiHeaderBand();
            HeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.1, 19, 1);
            HeaderBand1.Name = "HeaderBand1";
            HeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            HeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text2 = new Stimulsoft.Report.Components.StiText();
            Text2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text2.Name = "Text2";
            Text2.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text2__GetValue);
            Text2.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text2.Font = new System.Drawing.Font("Arial", 8F);
            Text2.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text2.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text2.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text3 = new Stimulsoft.Report.Components.StiText();
            Text3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 4.6, 0.4);
            Text3.Name = "Text3";
            Text3.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text3__GetValue);
            Text3.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text3.Font = new System.Drawing.Font("Arial", 8F);
            Text3.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text3.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text3.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text4 = new Stimulsoft.Report.Components.StiText();
            Text4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2, 0.05, 4.6, 0.4);
            Text4.Name = "Text4";
            Text4.BeforePrint += new System.EventHandler(this.Text4_Conditions);
            Text4.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text4__GetValue);
            Text4.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text4.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text4.Font = new System.Drawing.Font("Arial", 8F);
            Text4.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text4.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text4.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text24 = new Stimulsoft.Report.Components.StiText();
            Text24.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.8, 0.05, 4.6, 0.4);
            Text24.Name = "Text24";
            Text24.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text24__GetValue);
            Text24.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text24.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text24.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text24.Font = new System.Drawing.Font("Arial", 8F);
            Text24.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text24.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text24.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text7 = new Stimulsoft.Report.Components.StiText();
            Text7.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text7.Name = "Text7";
            Text7.BeforePrint += new System.EventHandler(this.Text7_Conditions);
            Text7.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text7.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text7.Font = new System.Drawing.Font("Arial", 8F);
            Text7.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text7.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text7.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand1 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.2, 19, 0.5);
            GroupHeaderBand1.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand1__GetValue);
            GroupHeaderBand1.Name = "GroupHeaderBand1";
            GroupHeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand1 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.8, 19, 0.5);
            DataBand1.BeforePrint += new System.EventHandler(this.DataBand1_Conditions);
            DataBand1.DataSourceName = "sp_conBalanceClasResActivos";
            DataBand1.Name = "DataBand1";
            DataBand1.Sort = new string[] {
                    "ASC",
                    "EERR",
                    "ASC",
                    "cuenta"};
            DataBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text8 = new Stimulsoft.Report.Components.StiText();
            Text8.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text8.Name = "Text8";
            Text8.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text8__GetValue);
            Text8.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text8.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text8.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text8.Font = new System.Drawing.Font("Arial", 8F);
            Text8.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text8.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text8.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text9 = new Stimulsoft.Report.Components.StiText();
            Text9.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 6, 0.4);
            Text9.Name = "Text9";
            Text9.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text9__GetValue);
            Text9.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text9.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text9.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text9.Font = new System.Drawing.Font("Arial", 8F);
            Text9.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text9.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text9.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text10 = new Stimulsoft.Report.Components.StiText();
            Text10.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 3, 0.4);
            Text10.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text10.Name = "Text10";
            Text10.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text10__GetValue);
            Text10.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text10.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text10.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text10.Font = new System.Drawing.Font("Arial", 8F);
            Text10.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text10.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text10.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text10.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text10_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text12 = new Stimulsoft.Report.Components.StiText();
            Text12.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.6, 0.05, 3, 0.4);
            Text12.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text12.Name = "Text12";
            Text12.BeforePrint += new System.EventHandler(this.Text12_Conditions);
            Text12.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text12__GetValue);
            Text12.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text12.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text12.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text12.Font = new System.Drawing.Font("Arial", 8F);
            Text12.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text12.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text12.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text12.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text12_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            ReportSummaryBand1 = new Stimulsoft.Report.Components.StiReportSummaryBand();
            ReportSummaryBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.4, 19, 1);
            ReportSummaryBand1.Name = "ReportSummaryBand1";
            ReportSummaryBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ReportSummaryBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text11 = new Stimulsoft.Report.Components.StiText();
            Text11.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text11.Name = "Text11";
            Text11.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text11__GetValue);
            Text11.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text11.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text11.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text11.Font = new System.Drawing.Font("Arial", 8F);
            Text11.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text11.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text11.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text13 = new Stimulsoft.Report.Components.StiText();
            Text13.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 3, 0.4);
            Text13.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text13.Name = "Text13";
            Text13.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text13__GetValue);
            Text13.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text13.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text13.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text13.Font = new System.Drawing.Font("Arial", 8F);
            Text13.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text13.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text13.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text13.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text13_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text14 = new Stimulsoft.Report.Components.StiText();
            Text14.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6, 0.05, 3, 0.4);
            Text14.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text14.Name = "Text14";
            Text14.BeforePrint += new System.EventHandler(this.Text14_Conditions);
            Text14.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text14__GetValue);
            Text14.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text14.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text14.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text14.Font = new System.Drawing.Font("Arial", 8F);
            Text14.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text14.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text14.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text14.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text14_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text16 = new Stimulsoft.Report.Components.StiText();
            Text16.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 4.6, 0.4);
            Text16.Name = "Text16";
            Text16.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text16.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text16.Font = new System.Drawing.Font("Arial", 8F);
            Text16.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text16.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text16.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text17 = new Stimulsoft.Report.Components.StiText();
            Text17.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text17.Name = "Text17";
            Text17.BeforePrint += new System.EventHandler(this.Text17_Conditions);
            Text17.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text17.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text17.Font = new System.Drawing.Font("Arial", 8F);
            Text17.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text17.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text17.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.InitializeComponent2();
        }

        /// <summary>
        /// Components of Page2 (Pasivos and Resultado), their places, events, totals, pages and data sources.
        /// </summary>
        private void InitializeComponent2()
        {
            Page2 = new Stimulsoft.Report.Components.StiPage();
            Page2.Guid = null;
            Page2.Name = "Page2";
            Page2.PageHeight = 27.94;
            Page2.PageWidth = 21.59;
            Page2.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            Page2.Margins = new Stimulsoft.Report.Components.StiMargins(1.3, 1.29, 1, 1);
            Page2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Page2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Page2.BeforePrint += new System.EventHandler(this.Page2_Conditions);
            Page2_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            Page2_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            Page2_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(50, 0, 0, 0));
            PageHeaderBand2 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            PageHeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 19, 2);
            PageHeaderBand2.Name = "PageHeaderBand2";
            PageHeaderBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PageHeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text46 = new Stimulsoft.Report.Components.StiText();
            Text46.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text46.Name = "Text46";
            Text46.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text46__GetValue);
            Text46.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text46.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text46.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text46.Font = new System.Drawing.Font("Arial", 8F);
            Text46.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text46.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text46.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text46.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text51 = new Stimulsoft.Report.Components.StiText();
            Text51.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 4.6, 0.4);
            Text51.Name = "Text51";
            Text51.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text51__GetValue);
            Text51.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text51.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text51.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text51.Font = new System.Drawing.Font("Arial", 8F);
            Text51.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text51.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text51.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text51.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text52 = new Stimulsoft.Report.Components.StiText();
            Text52.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2, 0.05, 4.6, 0.4);
            Text52.Name = "Text52";
            Text52.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text52__GetValue);
            Text52.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text52.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text52.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text52.Font = new System.Drawing.Font("Arial", 8F);
            Text52.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text52.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text52.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text53 = new Stimulsoft.Report.Components.StiText();
            Text53.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.8, 0.05, 4.6, 0.4);
            Text53.Name = "Text53";
            Text53.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text53__GetValue);
            Text53.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text53.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text53.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text53.Font = new System.Drawing.Font("Arial", 8F);
            Text53.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text53.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text53.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text15 = new Stimulsoft.Report.Components.StiText();
            Text15.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text15.Name = "Text15";
            Text15.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text15__GetValue);
            Text15.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text15.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text15.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text15.Font = new System.Drawing.Font("Arial", 8F);
            Text15.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text15.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text15.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text47 = new Stimulsoft.Report.Components.StiText();
            Text47.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.55, 6, 0.4);
            Text47.Name = "Text47";
            Text47.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text47__GetValue);
            Text47.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text47.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text47.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text47.Font = new System.Drawing.Font("Arial", 8F);
            Text47.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text47.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text47.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text21 = new Stimulsoft.Report.Components.StiText();
            Text21.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.55, 4.6, 0.4);
            Text21.Name = "Text21";
            Text21.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text21__GetValue);
            Text21.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text21.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text21.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text21.Font = new System.Drawing.Font("Arial", 8F);
            Text21.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text21.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text21.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text49 = new Stimulsoft.Report.Components.StiText();
            Text49.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.05, 4.6, 0.4);
            Text49.Name = "Text49";
            Text49.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text49__GetValue);
            Text49.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text49.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text49.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text49.Font = new System.Drawing.Font("Arial", 8F);
            Text49.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text49.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text49.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text50 = new Stimulsoft.Report.Components.StiText();
            Text50.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 1.05, 4.6, 0.4);
            Text50.Name = "Text50";
            Text50.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text50__GetValue);
            Text50.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text50.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text50.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text50.Font = new System.Drawing.Font("Arial", 8F);
            Text50.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text50.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text50.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text29 = new Stimulsoft.Report.Components.StiText();
            Text29.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2, 1.05, 6, 0.4);
            Text29.Name = "Text29";
            Text29.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text29__GetValue);
            Text29.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text29.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text29.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text29.Font = new System.Drawing.Font("Arial", 8F);
            Text29.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text29.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text29.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text30 = new Stimulsoft.Report.Components.StiText();
            Text30.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.55, 4.6, 0.4);
            Text30.Name = "Text30";
            Text30.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text30__GetValue);
            Text30.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text30.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text30.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text30.Font = new System.Drawing.Font("Arial", 8F);
            Text30.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text30.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text30.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            HeaderBand2 = new Stimulsoft.Report.Components.StiHeaderBand();
            HeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.1, 19, 1);
            HeaderBand2.Name = "HeaderBand2";
            HeaderBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            HeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text25 = new Stimulsoft.Report.Components.StiText();
            Text25.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text25.Name = "Text25";
            Text25.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text25__GetValue);
            Text25.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text25.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text25.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text25.Font = new System.Drawing.Font("Arial", 8F);
            Text25.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text25.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text25.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text26 = new Stimulsoft.Report.Components.StiText();
            Text26.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 4.6, 0.4);
            Text26.Name = "Text26";
            Text26.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text26__GetValue);
            Text26.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text26.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text26.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text26.Font = new System.Drawing.Font("Arial", 8F);
            Text26.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text26.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text26.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text28 = new Stimulsoft.Report.Components.StiText();
            Text28.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2, 0.05, 4.6, 0.4);
            Text28.Name = "Text28";
            Text28.BeforePrint += new System.EventHandler(this.Text28_Conditions);
            Text28.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text28__GetValue);
            Text28.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text28.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text28.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text28.Font = new System.Drawing.Font("Arial", 8F);
            Text28.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text28.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text28.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text31 = new Stimulsoft.Report.Components.StiText();
            Text31.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.8, 0.05, 4.6, 0.4);
            Text31.Name = "Text31";
            Text31.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text31__GetValue);
            Text31.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text31.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text31.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text31.Font = new System.Drawing.Font("Arial", 8F);
            Text31.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text31.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text31.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text18 = new Stimulsoft.Report.Components.StiText();
            Text18.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text18.Name = "Text18";
            Text18.BeforePrint += new System.EventHandler(this.Text18_Conditions);
            Text18.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text18.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text18.Font = new System.Drawing.Font("Arial", 8F);
            Text18.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text18.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text18.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand2 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.2, 19, 0.5);
            GroupHeaderBand2.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand2__GetValue);
            GroupHeaderBand2.Name = "GroupHeaderBand2";
            GroupHeaderBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand2 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.8, 19, 0.5);
            DataBand2.BeforePrint += new System.EventHandler(this.DataBand2_Conditions);
            DataBand2.DataSourceName = "sp_conBalanceClasResPasivos";
            DataBand2.Name = "DataBand2";
            DataBand2.Sort = new string[] {
                    "ASC",
                    "EERR",
                    "ASC",
                    "cuenta"};
            DataBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text42 = new Stimulsoft.Report.Components.StiText();
            Text42.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 3, 0.4);
            Text42.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text42.Name = "Text42";
            Text42.BeforePrint += new System.EventHandler(this.Text42_Conditions);
            Text42.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text42__GetValue);
            Text42.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text42.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text42.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text42.Font = new System.Drawing.Font("Arial", 8F);
            Text42.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text42.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text42.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text42.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text42_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text40 = new Stimulsoft.Report.Components.StiText();
            Text40.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3, 0.05, 3, 0.4);
            Text40.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text40.Name = "Text40";
            Text40.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text40__GetValue);
            Text40.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text40.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text40.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text40.Font = new System.Drawing.Font("Arial", 8F);
            Text40.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text40.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text40.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text40.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text40_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text38 = new Stimulsoft.Report.Components.StiText();
            Text38.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0.05, 4.6, 0.4);
            Text38.Name = "Text38";
            Text38.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text38__GetValue);
            Text38.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text38.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text38.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text38.Font = new System.Drawing.Font("Arial", 8F);
            Text38.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text38.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text38.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text39 = new Stimulsoft.Report.Components.StiText();
            Text39.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 6, 0.4);
            Text39.Name = "Text39";
            Text39.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text39__GetValue);
            Text39.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text39.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text39.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text39.Font = new System.Drawing.Font("Arial", 8F);
            Text39.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text39.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text39.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DataBand3 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.4, 19, 0.5);
            DataBand3.BeforePrint += new System.EventHandler(this.DataBand3_Conditions);
            DataBand3.DataSourceName = "sp_conBalanceClasResResultado";
            DataBand3.Name = "DataBand3";
            DataBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text32 = new Stimulsoft.Report.Components.StiText();
            Text32.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 3, 0.4);
            Text32.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text32.Name = "Text32";
            Text32.BeforePrint += new System.EventHandler(this.Text32_Conditions);
            Text32.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text32__GetValue);
            Text32.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text32.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text32.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text32.Font = new System.Drawing.Font("Arial", 8F);
            Text32.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text32.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text32.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text32.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text33 = new Stimulsoft.Report.Components.StiText();
            Text33.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3, 0.05, 3, 0.4);
            Text33.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text33.Name = "Text33";
            Text33.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text33__GetValue);
            Text33.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text33.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text33.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text33.Font = new System.Drawing.Font("Arial", 8F);
            Text33.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text33.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text33.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text33.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text34 = new Stimulsoft.Report.Components.StiText();
            Text34.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0.05, 4.6, 0.4);
            Text34.Name = "Text34";
            Text34.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text34__GetValue);
            Text34.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text34.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text34.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text34.Font = new System.Drawing.Font("Arial", 8F);
            Text34.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text34.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text34.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text37 = new Stimulsoft.Report.Components.StiText();
            Text37.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 4.6, 0.4);
            Text37.Name = "Text37";
            Text37.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text37__GetValue);
            Text37.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text37.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text37.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text37.Font = new System.Drawing.Font("Arial", 8F);
            Text37.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text37.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text37.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            ReportSummaryBand2 = new Stimulsoft.Report.Components.StiReportSummaryBand();
            ReportSummaryBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 5, 19, 1);
            ReportSummaryBand2.Name = "ReportSummaryBand2";
            ReportSummaryBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ReportSummaryBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text57 = new Stimulsoft.Report.Components.StiText();
            Text57.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text57.Name = "Text57";
            Text57.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text57__GetValue);
            Text57.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text57.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text57.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text57.Font = new System.Drawing.Font("Arial", 8F);
            Text57.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text57.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text57.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text58 = new Stimulsoft.Report.Components.StiText();
            Text58.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 3, 0.4);
            Text58.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text58.Name = "Text58";
            Text58.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text58__GetValue);
            Text58.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text58.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text58.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text58.Font = new System.Drawing.Font("Arial", 8F);
            Text58.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text58.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text58.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text58.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text58_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text58_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text59 = new Stimulsoft.Report.Components.StiText();
            Text59.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6, 0.05, 3, 0.4);
            Text59.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text59.Name = "Text59";
            Text59.BeforePrint += new System.EventHandler(this.Text59_Conditions);
            Text59.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text59__GetValue);
            Text59.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text59.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text59.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text59.Font = new System.Drawing.Font("Arial", 8F);
            Text59.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text59.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text59.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text59.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text59_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text59_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text35 = new Stimulsoft.Report.Components.StiText();
            Text35.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 4.6, 0.4);
            Text35.Name = "Text35";
            Text35.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text35.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text35.Font = new System.Drawing.Font("Arial", 8F);
            Text35.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text35.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text35.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text36 = new Stimulsoft.Report.Components.StiText();
            Text36.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text36.Name = "Text36";
            Text36.BeforePrint += new System.EventHandler(this.Text36_Conditions);
            Text36.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text36.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text36.Font = new System.Drawing.Font("Arial", 8F);
            Text36.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text36.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text36.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Page1.Report = this;
            Page1.Watermark = Page1_Watermark;
            PageHeaderBand1.Page = Page1;
            PageHeaderBand1.Parent = Page1;
            Text73.Page = Page1;
            Text73.Parent = PageHeaderBand1;
            Text1.Page = Page1;
            Text1.Parent = PageHeaderBand1;
            Text20.Page = Page1;
            Text20.Parent = PageHeaderBand1;
            Text5.Page = Page1;
            Text5.Parent = PageHeaderBand1;
            Text6.Page = Page1;
            Text6.Parent = PageHeaderBand1;
            Text19.Page = Page1;
            Text19.Parent = PageHeaderBand1;
            Text48.Page = Page1;
            Text48.Parent = PageHeaderBand1;
            Text22.Page = Page1;
            Text22.Parent = PageHeaderBand1;
            Text23.Page = Page1;
            Text23.Parent = PageHeaderBand1;
            Text27.Page = Page1;
            Text27.Parent = PageHeaderBand1;
            Text119.Page = Page1;
            Text119.Parent = PageHeaderBand1;
            HeaderBand1.Page = Page1;
            HeaderBand1.Parent = Page1;
            Text2.Page = Page1;
            Text2.Parent = HeaderBand1;
            Text3.Page = Page1;
            Text3.Parent = HeaderBand1;
            Text4.Page = Page1;
            Text4.Parent = HeaderBand1;
            Text24.Page = Page1;
            Text24.Parent = HeaderBand1;
            Text7.Page = Page1;
            Text7.Parent = HeaderBand1;
            GroupHeaderBand1.Page = Page1;
            GroupHeaderBand1.Parent = Page1;
            DataBand1.Page = Page1;
            DataBand1.Parent = Page1;
            Text8.Page = Page1;
            Text8.Parent = DataBand1;
            Text9.Page = Page1;
            Text9.Parent = DataBand1;
            Text10.Page = Page1;
            Text10.Parent = DataBand1;
            Text12.Page = Page1;
            Text12.Parent = DataBand1;
            ReportSummaryBand1.Page = Page1;
            ReportSummaryBand1.Parent = Page1;
            Text11.Page = Page1;
            Text11.Parent = ReportSummaryBand1;
            Text13.Page = Page1;
            Text13.Parent = ReportSummaryBand1;
            Text14.Page = Page1;
            Text14.Parent = ReportSummaryBand1;
            Text16.Page = Page1;
            Text16.Parent = ReportSummaryBand1;
            Text17.Page = Page1;
            Text17.Parent = ReportSummaryBand1;
            Page2.Report = this;
            Page2.Watermark = Page2_Watermark;
            PageHeaderBand2.Page = Page2;
            PageHeaderBand2.Parent = Page2;
            Text46.Page = Page2;
            Text46.Parent = PageHeaderBand2;
            Text51.Page = Page2;
            Text51.Parent = PageHeaderBand2;
            Text52.Page = Page2;
            Text52.Parent = PageHeaderBand2;
            Text53.Page = Page2;
            Text53.Parent = PageHeaderBand2;
            Text15.Page = Page2;
            Text15.Parent = PageHeaderBand2;
            Text47.Page = Page2;
            Text47.Parent = PageHeaderBand2;
            Text21.Page = Page2;
            Text21.Parent = PageHeaderBand2;
            Text49.Page = Page2;
            Text49.Parent = PageHeaderBand2;
            Text50.Page = Page2;
            Text50.Parent = PageHeaderBand2;
            Text29.Page = Page2;
            Text29.Parent = PageHeaderBand2;
            Text30.Page = Page2;
            Text30.Parent = PageHeaderBand2;
            HeaderBand2.Page = Page2;
            HeaderBand2.Parent = Page2;
            Text25.Page = Page2;
            Text25.Parent = HeaderBand2;
            Text26.Page = Page2;
            Text26.Parent = HeaderBand2;
            Text28.Page = Page2;
            Text28.Parent = HeaderBand2;
            Text31.Page = Page2;
            Text31.Parent = HeaderBand2;
            Text18.Page = Page2;
            Text18.Parent = HeaderBand2;
            GroupHeaderBand2.Page = Page2;
            GroupHeaderBand2.Parent = Page2;
            DataBand2.Page = Page2;
            DataBand2.Parent = Page2;
            Text42.Page = Page2;
            Text42.Parent = DataBand2;
            Text40.Page = Page2;
            Text40.Parent = DataBand2;
            Text38.Page = Page2;
            Text38.Parent = DataBand2;
            Text39.Page = Page2;
            Text39.Parent = DataBand2;
            DataBand3.Page = Page2;
            DataBand3.Parent = Page2;
            Text32.Page = Page2;
            Text32.Parent = DataBand3;
            Text33.Page = Page2;
            Text33.Parent = DataBand3;
            Text34.Page = Page2;
            Text34.Parent = DataBand3;
            Text37.Page = Page2;
            Text37.Parent = DataBand3;
            ReportSummaryBand2.Page = Page2;
            ReportSummaryBand2.Parent = Page2;
            Text57.Page = Page2;
            Text57.Parent = ReportSummaryBand2;
            Text58.Page = Page2;
            Text58.Parent = ReportSummaryBand2;
            Text59.Page = Page2;
            Text59.Parent = ReportSummaryBand2;
            Text35.Page = Page2;
            Text35.Parent = ReportSummaryBand2;
            Text36.Page = Page2;
            Text36.Parent = ReportSummaryBand2;
            #region ComponentEvents
            this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            this.GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
            this.DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
            this.DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
            this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            this.GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
            this.GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
            this.GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
            this.DataBand2.BeginRender += new System.EventHandler(this.DataBand2__BeginRender);
            this.DataBand2.EndRender += new System.EventHandler(this.DataBand2__EndRender);
            this.DataBand2.Rendering += new System.EventHandler(this.DataBand2__Rendering);
            this.DataBand3.BeginRender += new System.EventHandler(this.DataBand3__BeginRender);
            this.DataBand3.EndRender += new System.EventHandler(this.DataBand3__EndRender);
            this.DataBand3.Rendering += new System.EventHandler(this.DataBand3__Rendering);
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            #endregion ComponentEvents

            #region Aggregate
            this.AggregateFunctions = new object[] {
                    Text10_Sum,
                    Text12_Sum,
                    Text13_Sum,
                    Text14_Sum,
                    Text42_Sum,
                    Text40_Sum,
                    Text58_Sum1,
                    Text58_Sum2,
                    Text59_Sum1,
                    Text59_Sum2};
            #endregion Aggregate

            #region AddContainers
            PageHeaderBand1.Components.Clear();
            PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text73,
                    this.Text1,
                    this.Text20,
                    this.Text5,
                    this.Text6,
                    this.Text19,
                    this.Text48,
                    this.Text22,
                    this.Text23,
                    this.Text27,
                    this.Text119});
            HeaderBand1.Components.Clear();
            HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text2,
                    this.Text3,
                    this.Text4,
                    this.Text24,
                    this.Text7});
            DataBand1.Components.Clear();
            DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text8,
                    this.Text9,
                    this.Text10,
                    this.Text12});
            ReportSummaryBand1.Components.Clear();
            ReportSummaryBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text11,
                    this.Text13,
                    this.Text14,
                    this.Text16,
                    this.Text17});
            Page1.Components.Clear();
            Page1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.PageHeaderBand1,
                    this.HeaderBand1,
                    this.GroupHeaderBand1,
                    this.DataBand1,
                    this.ReportSummaryBand1});
            PageHeaderBand2.Components.Clear();
            PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text46,
                    this.Text51,
                    this.Text52,
                    this.Text53,
                    this.Text15,
                    this.Text47,
                    this.Text21,
                    this.Text49,
                    this.Text50,
                    this.Text29,
                    this.Text30});
            HeaderBand2.Components.Clear();
            HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text25,
                    this.Text26,
                    this.Text28,
                    this.Text31,
                    this.Text18});
            DataBand2.Components.Clear();
            DataBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text42,
                    this.Text40,
                    this.Text38,
                    this.Text39});
            DataBand3.Components.Clear();
            DataBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text32,
                    this.Text33,
                    this.Text34,
                    this.Text37});
            ReportSummaryBand2.Components.Clear();
            ReportSummaryBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text57,
                    this.Text58,
                    this.Text59,
                    this.Text35,
                    this.Text36});
            Page2.Components.Clear();
            Page2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.PageHeaderBand2,
                    this.HeaderBand2,
                    this.GroupHeaderBand2,
                    this.DataBand2,
                    this.DataBand3,
                    this.ReportSummaryBand2});
            #endregion AddContainers

            #region ChangeCollections
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                    Page1,
                    Page2});
            #endregion ChangeCollections

            #region DataSource
            this.sp_conBalanceClasResActivos.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("EERR", "EERR", "EERR", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcionEERR", "descripcionEERR", "descripcionEERR", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoMes", "saldoMes", "saldoMes", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoAcumulado", "saldoAcumulado", "saldoAcumulado", typeof(decimal))});
            this.sp_conBalanceClasResActivos.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@mes", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@periodo", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@unegocio", 8, 0)});
            this.DataSources.Add(this.sp_conBalanceClasResActivos);
            this.sp_conBalanceClasResActivos.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            this.sp_conBalanceClasResPasivos.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("EERR", "EERR", "EERR", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcionEERR", "descripcionEERR", "descripcionEERR", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoMes", "saldoMes", "saldoMes", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoAcumulado", "saldoAcumulado", "saldoAcumulado", typeof(decimal))});
            this.sp_conBalanceClasResPasivos.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@mes", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@periodo", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@unegocio", 8, 0)});
            this.DataSources.Add(this.sp_conBalanceClasResPasivos);
            this.sp_conBalanceClasResPasivos.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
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
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol", "fecha_resol", "fecha_resol", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol", "numero_resol", "numero_resol", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("observaciones", "observaciones", "observaciones", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut_firmante", "rut_firmante", "rut_firmante", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol_bol", "fecha_resol_bol", "fecha_resol_bol", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol_bol", "numero_resol_bol", "numero_resol_bol", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_Acepta", "nombre_Acepta", "nombre_Acepta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("pais", "pais", "pais", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("num_legal", "num_legal", "num_legal", typeof(string))});
            this.DataSources.Add(this.sp_Registro_Sel);
            this.sp_conBalanceClasResResultado.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoMes", "saldoMes", "saldoMes", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoAcumulado", "saldoAcumulado", "saldoAcumulado", typeof(decimal))});
            this.sp_conBalanceClasResResultado.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@mes", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@periodo", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@unegocio", 8, 0)});
            this.DataSources.Add(this.sp_conBalanceClasResResultado);
            this.sp_conBalanceClasResResultado.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("Conexión", "Conexión", "Data Source=127.0.0.1,14330;Initial Catalog=PELDAREX_760000000", false));
            this.sp_conBalanceClasResActivos.Connecting += new System.EventHandler(this.Getsp_conBalanceClasResActivos_SqlCommand);
            this.sp_conBalanceClasResPasivos.Connecting += new System.EventHandler(this.Getsp_conBalanceClasResPasivos_SqlCommand);
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            this.sp_conBalanceClasResResultado.Connecting += new System.EventHandler(this.Getsp_conBalanceClasResResultado_SqlCommand);
            #endregion DataSource
        }

        #endregion StiReport Designer generated code - do not modify
    }
}
