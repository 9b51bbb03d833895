// Creation of the report's page, bands, texts and data sources (the Stimulsoft generator's InitializeComponent), with the handlers of Report.cs, Report.Eventos.cs and Reports/ConAnalisisCtaCteReservas/conAnalisisCtaCteReservas.mrt.cs wired.
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region StiReport Designer generated code - do not modify
        private void InitializeComponent()
        {
            this.sp_conAnalisisCtaCte = new sp_conAnalisisCtaCteDataSource();
            this.sp_Registro_Sel = new sp_Registro_SelDataSource();
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "FECINI", "FECINI", "", typeof(System.DateTime), "Today", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Expression, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "FECFIN", "FECFIN", "", typeof(System.DateTime), "Today", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Expression, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "CTAINI", "CTAINI", "", typeof(System.String), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "CTAFIN", "CTAFIN", "", typeof(System.String), "99999999", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RUTINI", "RUTINI", "", typeof(System.String), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RUTFIN", "RUTFIN", "", typeof(System.String), "999999999", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RutEmpresa", "RutEmpresa", "", typeof(System.String), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Resumen", "Resumen", "", typeof(System.Int32), "1", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Condicion", "Condicion", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "SoloSaldo", "SoloSaldo", "", typeof(System.Boolean), "false", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Saldoenlinea", "Saldoenlinea", "", typeof(System.Decimal), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "descunineg", "descunineg", "", typeof(System.String), "TODAS", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "UNINEGINI", "UNINEGINI", "", typeof(System.Int32), "-1", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "clasificacion", "clasificacion", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "identificadorEmp", "identificadorEmp", "", typeof(System.String), "Rut", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "betaCtaCte", "betaCtaCte", "", typeof(System.Boolean), "false", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.NeedsCompiling = false;
            this.FECINI = this.Today;
            this.FECFIN = this.Today;
            this.CTAINI = "0";
            this.CTAFIN = "99999999";
            this.RUTINI = "0";
            this.RUTFIN = "999999999";
            this.RutEmpresa = "";
            this.Resumen = 1;
            this.Condicion = 0;
            this.SoloSaldo = false;
            this.Saldoenlinea = 0m;
            this.descunineg = "TODAS";
            this.UNINEGINI = -1;
            this.clasificacion = 0;
            this.identificadorEmp = "Rut";
            this.betaCtaCte = false;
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
            Por_Cuenta = new Stimulsoft.Report.Components.StiPage();
            Por_Cuenta.Guid = null;
            Por_Cuenta.Name = "Por_Cuenta";
            Por_Cuenta.PageHeight = 21.59;
            Por_Cuenta.PageWidth = 27.94;
            Por_Cuenta.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            Por_Cuenta.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
            Por_Cuenta.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 2, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Por_Cuenta.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Por_Cuenta.BeforePrint += new System.EventHandler(this.Por_Cuenta_Conditions);
            PageHeaderBand1 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            PageHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.0, 26.0, 1.0);
            PageHeaderBand1.Name = "PageHeaderBand1";
            PageHeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PageHeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text29 = new Stimulsoft.Report.Components.StiText();
            Text29.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(8.5, 0.05, 9.0, 0.4);
            Text29.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text29.Name = "Text29";
            Text29.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text29__GetValue);
            Text29.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text29.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text29.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text29.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text29.Font = new System.Drawing.Font("Arial", 7F);
            Text29.Guid = null;
            Text29.Indicator = null;
            Text29.Interaction = null;
            Text29.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text29.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text29.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text50 = new Stimulsoft.Report.Components.StiText();
            Text50.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.0, 0.05, 8.5, 0.4);
            Text50.Name = "Text50";
            Text50.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text50__GetValue);
            Text50.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text50.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text50.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text50.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text50.Font = new System.Drawing.Font("Arial", 7F);
            Text50.Guid = null;
            Text50.Indicator = null;
            Text50.Interaction = null;
            Text50.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text50.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text50.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text51 = new Stimulsoft.Report.Components.StiText();
            Text51.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.5, 0.05, 8.5, 0.4);
            Text51.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text51.Name = "Text51";
            Text51.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text51__GetValue);
            Text51.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text51.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text51.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text51.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text51.Font = new System.Drawing.Font("Arial", 7F);
            Text51.Guid = null;
            Text51.Indicator = null;
            Text51.Interaction = null;
            Text51.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text51.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text51.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text51.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text38 = new Stimulsoft.Report.Components.StiText();
            Text38.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.0, 0.5, 1.5, 0.4);
            Text38.Name = "Text38";
            Text38.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text38__GetValue);
            Text38.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text38.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text38.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text38.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text38.Font = new System.Drawing.Font("Arial", 7F);
            Text38.Guid = null;
            Text38.Indicator = null;
            Text38.Interaction = null;
            Text38.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text38.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text38.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text40 = new Stimulsoft.Report.Components.StiText();
            Text40.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.5, 0.5, 5.0, 0.4);
            Text40.Name = "Text40";
            Text40.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text40__GetValue);
            Text40.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text40.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text40.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text40.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text40.Font = new System.Drawing.Font("Arial", 7F);
            Text40.Guid = null;
            Text40.Indicator = null;
            Text40.Interaction = null;
            Text40.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text40.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text40.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text40.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text39 = new Stimulsoft.Report.Components.StiText();
            Text39.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6.5, 0.5, 1.8, 0.4);
            Text39.Name = "Text39";
            Text39.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text39__GetValue);
            Text39.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text39.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text39.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text39.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text39.Font = new System.Drawing.Font("Arial", 7F);
            Text39.Guid = null;
            Text39.Indicator = null;
            Text39.Interaction = null;
            Text39.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text39.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text39.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text42 = new Stimulsoft.Report.Components.StiText();
            Text42.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(8.3, 0.5, 4.7, 0.4);
            Text42.Name = "Text42";
            Text42.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text42__GetValue);
            Text42.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text42.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text42.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text42.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text42.Font = new System.Drawing.Font("Arial", 7F);
            Text42.Guid = null;
            Text42.Indicator = null;
            Text42.Interaction = null;
            Text42.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text42.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text42.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text42.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text44 = new Stimulsoft.Report.Components.StiText();
            Text44.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.0, 0.5, 1.5, 0.4);
            Text44.Name = "Text44";
            Text44.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text44__GetValue);
            Text44.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text44.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text44.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text44.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text44.Font = new System.Drawing.Font("Arial", 7F);
            Text44.Guid = null;
            Text44.Indicator = null;
            Text44.Interaction = null;
            Text44.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text44.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text44.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text45 = new Stimulsoft.Report.Components.StiText();
            Text45.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.5, 0.5, 5.0, 0.4);
            Text45.Name = "Text45";
            Text45.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text45__GetValue);
            Text45.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text45.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text45.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text45.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text45.Font = new System.Drawing.Font("Arial", 7F);
            Text45.Guid = null;
            Text45.Indicator = null;
            Text45.Interaction = null;
            Text45.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text45.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text45.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text45.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text77 = new Stimulsoft.Report.Components.StiText();
            Text77.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(20.0, 0.5, 2.0, 0.4);
            Text77.Name = "Text77";
            Text77.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text77__GetValue);
            Text77.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text77.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text77.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text77.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text77.Font = new System.Drawing.Font("Arial", 7F);
            Text77.Guid = null;
            Text77.Indicator = null;
            Text77.Interaction = null;
            Text77.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text77.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text77.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text78 = new Stimulsoft.Report.Components.StiText();
            Text78.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22.0, 0.5, 4.0, 0.4);
            Text78.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text78.Name = "Text78";
            Text78.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text78__GetValue);
            Text78.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text78.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text78.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text78.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text78.Font = new System.Drawing.Font("Arial", 7F);
            Text78.Guid = null;
            Text78.Indicator = null;
            Text78.Interaction = null;
            Text78.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text78.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text78.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text78.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            PageFooterBand1 = new Stimulsoft.Report.Components.StiPageFooterBand();
            PageFooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.2, 26.0, 0.55);
            PageFooterBand1.Name = "PageFooterBand1";
            PageFooterBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PageFooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text65 = new Stimulsoft.Report.Components.StiText();
            Text65.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.0, 0.05, 26.0, 0.4);
            Text65.Name = "Text65";
            Text65.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text65__GetValue);
            Text65.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text65.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text65.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text65.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text65.Font = new System.Drawing.Font("Arial", 7F);
            Text65.Guid = null;
            Text65.Indicator = null;
            Text65.Interaction = null;
            Text65.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text65.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text65.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand3 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.95, 26.0, 0.55);
            GroupHeaderBand3.Name = "GroupHeaderBand3";
            GroupHeaderBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text102 = new Stimulsoft.Report.Components.StiText();
            Text102.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.0, 0.05, 8.67, 0.4);
            Text102.Name = "Text102";
            Text102.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text102__GetValue);
            Text102.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text102.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text102.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text102.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text102.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text102.Guid = null;
            Text102.Indicator = null;
            Text102.Interaction = null;
            Text102.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text102.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text102.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text103 = new Stimulsoft.Report.Components.StiText();
            Text103.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(8.67, 0.05, 8.67, 0.4);
            Text103.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text103.Name = "Text103";
            Text103.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text103__GetValue);
            Text103.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text103.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text103.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text103.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text103.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text103.Guid = null;
            Text103.Indicator = null;
            Text103.Interaction = null;
            Text103.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text103.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text103.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text103.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text104 = new Stimulsoft.Report.Components.StiText();
            Text104.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.34, 0.05, 8.67, 0.4);
            Text104.Name = "Text104";
            Text104.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text104__GetValue);
            Text104.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text104.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text104.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text104.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text104.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text104.Guid = null;
            Text104.Indicator = null;
            Text104.Interaction = null;
            Text104.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text104.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text104.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand4 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.7, 26.0, 0.55);
            GroupHeaderBand4.Name = "GroupHeaderBand4";
            GroupHeaderBand4.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text57 = new Stimulsoft.Report.Components.StiText();
            Text57.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.0, 0.05, 8.67, 0.4);
            Text57.Name = "Text57";
            Text57.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text57__GetValue);
            Text57.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text57.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text57.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text57.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text57.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text57.Guid = null;
            Text57.Indicator = null;
            Text57.Interaction = null;
            Text57.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text57.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text57.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text58 = new Stimulsoft.Report.Components.StiText();
            Text58.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(8.67, 0.05, 8.67, 0.4);
            Text58.Name = "Text58";
            Text58.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text58__GetValue);
            Text58.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text58.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text58.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text58.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text58.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text58.Guid = null;
            Text58.Indicator = null;
            Text58.Interaction = null;
            Text58.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text58.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text58.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text58.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text59 = new Stimulsoft.Report.Components.StiText();
            Text59.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.34, 0.05, 8.67, 0.4);
            Text59.Name = "Text59";
            Text59.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text59__GetValue);
            Text59.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text59.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text59.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text59.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text59.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text59.Guid = null;
            Text59.Indicator = null;
            Text59.Interaction = null;
            Text59.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text59.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text59.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            HeaderBand2 = new Stimulsoft.Report.Components.StiHeaderBand();
            HeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.45, 26.0, 0.5);
            HeaderBand2.Name = "HeaderBand2";
            HeaderBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            HeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text84 = new Stimulsoft.Report.Components.StiText();
            Text84.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.1, 0.05, 1.4, 0.4);
            Text84.Name = "Text84";
            Text84.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text84__GetValue);
            Text84.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text84.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text84.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text84.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text84.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text84.Guid = null;
            Text84.Indicator = null;
            Text84.Interaction = null;
            Text84.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text84.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text84.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text85 = new Stimulsoft.Report.Components.StiText();
            Text85.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.0, 0.05, 1.6, 0.4);
            Text85.Name = "Text85";
            Text85.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text85__GetValue);
            Text85.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text85.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text85.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text85.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text85.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text85.Guid = null;
            Text85.Indicator = null;
            Text85.Interaction = null;
            Text85.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text85.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text85.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text86 = new Stimulsoft.Report.Components.StiText();
            Text86.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.6, 0.05, 1.5, 0.4);
            Text86.Name = "Text86";
            Text86.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text86__GetValue);
            Text86.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text86.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text86.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text86.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text86.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text86.Guid = null;
            Text86.Indicator = null;
            Text86.Interaction = null;
            Text86.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text86.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text86.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text87 = new Stimulsoft.Report.Components.StiText();
            Text87.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2, 0.05, 2.9, 0.4);
            Text87.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text87.Name = "Text87";
            Text87.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text87__GetValue);
            Text87.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text87.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text87.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text87.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text87.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text87.Guid = null;
            Text87.Indicator = null;
            Text87.Interaction = null;
            Text87.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text87.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text87.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text88 = new Stimulsoft.Report.Components.StiText();
            Text88.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(5.1, 0.05, 5.6, 0.4);
            Text88.Name = "Text88";
            Text88.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text88__GetValue);
            Text88.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text88.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text88.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text88.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text88.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text88.Guid = null;
            Text88.Indicator = null;
            Text88.Interaction = null;
            Text88.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text88.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text88.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text89 = new Stimulsoft.Report.Components.StiText();
            Text89.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(20.1, 0.05, 2.9, 0.4);
            Text89.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text89.Name = "Text89";
            Text89.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text89__GetValue);
            Text89.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text89.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text89.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text89.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text89.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text89.Guid = null;
            Text89.Indicator = null;
            Text89.Interaction = null;
            Text89.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text89.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text89.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text90 = new Stimulsoft.Report.Components.StiText();
            Text90.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.5, 0.05, 0.6, 0.4);
            Text90.Name = "Text90";
            Text90.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text90__GetValue);
            Text90.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text90.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text90.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text90.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text90.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text90.Guid = null;
            Text90.Indicator = null;
            Text90.Interaction = null;
            Text90.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text90.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text90.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text91 = new Stimulsoft.Report.Components.StiText();
            Text91.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.6, 0.05, 1.6, 0.4);
            Text91.Name = "Text91";
            Text91.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text91__GetValue);
            Text91.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text91.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text91.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text91.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text91.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text91.Guid = null;
            Text91.Indicator = null;
            Text91.Interaction = null;
            Text91.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text91.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text91.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text92 = new Stimulsoft.Report.Components.StiText();
            Text92.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.0, 0.05, 1.6, 0.4);
            Text92.Name = "Text92";
            Text92.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text92__GetValue);
            Text92.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text92.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text92.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text92.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text92.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text92.Guid = null;
            Text92.Indicator = null;
            Text92.Interaction = null;
            Text92.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text92.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text92.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text93 = new Stimulsoft.Report.Components.StiText();
            Text93.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.7, 0.05, 1.3, 0.4);
            Text93.Name = "Text93";
            Text93.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text93__GetValue);
            Text93.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text93.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text93.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text93.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text93.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text93.Guid = null;
            Text93.Indicator = null;
            Text93.Interaction = null;
            Text93.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text93.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text93.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text94 = new Stimulsoft.Report.Components.StiText();
            Text94.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.0, 0.05, 2.9, 0.4);
            Text94.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text94.Name = "Text94";
            Text94.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text94__GetValue);
            Text94.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text94.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text94.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text94.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text94.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text94.Guid = null;
            Text94.Indicator = null;
            Text94.Interaction = null;
            Text94.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text94.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text94.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text95 = new Stimulsoft.Report.Components.StiText();
            Text95.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.7, 0.05, 2.0, 0.4);
            Text95.Name = "Text95";
            Text95.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text95__GetValue);
            Text95.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text95.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text95.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text95.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text95.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text95.Guid = null;
            Text95.Indicator = null;
            Text95.Interaction = null;
            Text95.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text95.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text95.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            HeaderBand3 = new Stimulsoft.Report.Components.StiHeaderBand();
            HeaderBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.65, 26.0, 0.55);
            HeaderBand3.Name = "HeaderBand3";
            HeaderBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            HeaderBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text116 = new Stimulsoft.Report.Components.StiText();
            Text116.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.7, 0.05, 2.0, 0.4);
            Text116.Name = "Text116";
            Text116.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text116__GetValue);
            Text116.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text116.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text116.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text116.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text116.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text116.Guid = null;
            Text116.Indicator = null;
            Text116.Interaction = null;
            Text116.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text116.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text116.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text108 = new Stimulsoft.Report.Components.StiText();
            Text108.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2, 0.05, 2.9, 0.4);
            Text108.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text108.Name = "Text108";
            Text108.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text108__GetValue);
            Text108.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text108.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text108.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text108.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text108.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text108.Guid = null;
            Text108.Indicator = null;
            Text108.Interaction = null;
            Text108.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text108.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text108.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text110 = new Stimulsoft.Report.Components.StiText();
            Text110.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(20.1, 0.05, 2.9, 0.4);
            Text110.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text110.Name = "Text110";
            Text110.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text110__GetValue);
            Text110.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text110.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text110.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text110.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text110.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text110.Guid = null;
            Text110.Indicator = null;
            Text110.Interaction = null;
            Text110.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text110.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text110.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text115 = new Stimulsoft.Report.Components.StiText();
            Text115.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.0, 0.05, 2.9, 0.4);
            Text115.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text115.Name = "Text115";
            Text115.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text115__GetValue);
            Text115.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text115.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text115.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text115.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text115.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text115.Guid = null;
            Text115.Indicator = null;
            Text115.Interaction = null;
            Text115.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text115.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text115.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_conAnalisisCtaCte = new Stimulsoft.Report.Components.StiDataBand();
            Datasp_conAnalisisCtaCte.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 5.4, 26.0, 0.5);
            Datasp_conAnalisisCtaCte.DataSourceName = "sp_conAnalisisCtaCte";
            Datasp_conAnalisisCtaCte.Name = "Datasp_conAnalisisCtaCte";
            Datasp_conAnalisisCtaCte.Sort = new string[] {
                    "ASC",
                    "cuenta",
                    "ASC",
                    "ctacte",
                    "ASC",
                    "fecha",
                    "ASC",
                    "numero",
                    "ASC",
                    "linea"};
            Datasp_conAnalisisCtaCte.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text126 = new Stimulsoft.Report.Components.StiText();
            Text126.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.5, 0.05, 0.6, 0.4);
            Text126.Name = "Text126";
            Text126.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text126__GetValue);
            Text126.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text126.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text126.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text126.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text126.Font = new System.Drawing.Font("Arial", 7F);
            Text126.Guid = null;
            Text126.Indicator = null;
            Text126.Interaction = null;
            Text126.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text126.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text126.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text118 = new Stimulsoft.Report.Components.StiText();
            Text118.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.1, 0.05, 1.4, 0.4);
            Text118.Name = "Text118";
            Text118.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text118__GetValue);
            Text118.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text118.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text118.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text118.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text118.Font = new System.Drawing.Font("Arial", 7F);
            Text118.Guid = null;
            Text118.Indicator = null;
            Text118.Interaction = null;
            Text118.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text118.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text118.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text117 = new Stimulsoft.Report.Components.StiText();
            Text117.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.0, 0.05, 1.6, 0.4);
            Text117.Name = "Text117";
            Text117.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text117__GetValue);
            Text117.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text117.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text117.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text117.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text117.Font = new System.Drawing.Font("Arial", 7F);
            Text117.Guid = null;
            Text117.Indicator = null;
            Text117.Interaction = null;
            Text117.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text117.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text117.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text117.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text119 = new Stimulsoft.Report.Components.StiText();
            Text119.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.6, 0.05, 1.5, 0.4);
            Text119.Name = "Text119";
            Text119.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text119__GetValue);
            Text119.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text119.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text119.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text119.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text119.Font = new System.Drawing.Font("Arial", 7F);
            Text119.Guid = null;
            Text119.Indicator = null;
            Text119.Interaction = null;
            Text119.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text119.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text119.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text120 = new Stimulsoft.Report.Components.StiText();
            Text120.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(5.1, 0.05, 5.6, 0.4);
            Text120.Name = "Text120";
            Text120.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text120__GetValue);
            Text120.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text120.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text120.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text120.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text120.Font = new System.Drawing.Font("Arial", 7F);
            Text120.Guid = null;
            Text120.Indicator = null;
            Text120.Interaction = null;
            Text120.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text120.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text120.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text121 = new Stimulsoft.Report.Components.StiText();
            Text121.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2, 0.05, 2.9, 0.4);
            Text121.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text121.Name = "Text121";
            Text121.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text121__GetValue);
            Text121.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text121.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text121.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text121.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text121.Font = new System.Drawing.Font("Arial", 7F);
            Text121.Guid = null;
            Text121.Indicator = null;
            Text121.Interaction = null;
            Text121.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text121.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text121.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text121.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text122 = new Stimulsoft.Report.Components.StiText();
            Text122.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(20.1, 0.05, 2.9, 0.4);
            Text122.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text122.Name = "Text122";
            Text122.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text122__GetValue);
            Text122.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text122.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text122.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text122.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text122.Font = new System.Drawing.Font("Arial", 7F);
            Text122.Guid = null;
            Text122.Indicator = null;
            Text122.Interaction = null;
            Text122.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text122.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text122.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text122.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text125 = new Stimulsoft.Report.Components.StiText();
            Text125.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.6, 0.05, 1.6, 0.4);
            Text125.Name = "Text125";
            Text125.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text125__GetValue);
            Text125.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text125.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text125.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text125.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text125.Font = new System.Drawing.Font("Arial", 7F);
            Text125.Guid = null;
            Text125.Indicator = null;
            Text125.Interaction = null;
            Text125.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text125.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text125.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text125.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text123 = new Stimulsoft.Report.Components.StiText();
            Text123.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.7, 0.05, 1.3, 0.4);
            Text123.Name = "Text123";
            Text123.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text123__GetValue);
            Text123.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text123.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text123.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text123.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text123.Font = new System.Drawing.Font("Arial", 7F);
            Text123.Guid = null;
            Text123.Indicator = null;
            Text123.Interaction = null;
            Text123.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text123.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text123.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text124 = new Stimulsoft.Report.Components.StiText();
            Text124.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.0, 0.05, 1.6, 0.4);
            Text124.Name = "Text124";
            Text124.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text124__GetValue);
            Text124.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text124.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text124.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text124.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text124.Font = new System.Drawing.Font("Arial", 7F);
            Text124.Guid = null;
            Text124.Indicator = null;
            Text124.Interaction = null;
            Text124.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text124.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text124.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text127 = new Stimulsoft.Report.Components.StiText();
            Text127.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.0, 0.05, 2.9, 0.4);
            Text127.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text127.Name = "Text127";
            Text127.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text127__GetValue);
            Text127.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text127.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text127.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text127.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text127.Font = new System.Drawing.Font("Arial", 7F);
            Text127.Guid = null;
            Text127.Indicator = null;
            Text127.Interaction = null;
            Text127.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text127.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text127.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text127.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text128 = new Stimulsoft.Report.Components.StiText();
            Text128.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.7, 0.05, 2.0, 0.4);
            Text128.Name = "Text128";
            Text128.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text128__GetValue);
            Text128.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text128.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text128.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text128.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text128.Font = new System.Drawing.Font("Arial", 7F);
            Text128.Guid = null;
            Text128.Indicator = null;
            Text128.Interaction = null;
            Text128.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text128.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text128.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupFooterBand1 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.6, 26.0, 0.55);
            GroupFooterBand1.Name = "GroupFooterBand1";
            GroupFooterBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupFooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text63 = new Stimulsoft.Report.Components.StiText();
            Text63.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.0, 0.05, 13.0, 0.4);
            Text63.Name = "Text63";
            Text63.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text63__GetValue);
            Text63.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text63.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text63.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text63.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text63.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text63.Guid = null;
            Text63.Indicator = null;
            Text63.Interaction = null;
            Text63.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text63.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text63.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text63.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text74 = new Stimulsoft.Report.Components.StiText();
            Text74.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.0, 0.05, 2.9, 0.4);
            Text74.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text74.Name = "Text74";
            Text74.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text74__GetValue);
            Text74.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text74.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text74.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text74.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text74.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text74.Guid = null;
            Text74.Indicator = null;
            Text74.Interaction = null;
            Text74.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text74.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text74.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text74.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Por_Cuenta_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            Por_Cuenta_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            Por_Cuenta_Watermark.Image = null;
            Por_Cuenta_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(50)), ((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0))));
            Text118_Interaction = new Stimulsoft.Report.Components.StiInteraction();
            Text123_Interaction = new Stimulsoft.Report.Components.StiInteraction();
            Text124_Interaction = new Stimulsoft.Report.Components.StiInteraction();
            Text74_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text74_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.AggregateFunctions = new object[] {
                    this.Text74_Sum1,
                    this.Text74_Sum2};
            Report_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
            this.PrinterSettings = Report_PrinterSettings;
            Por_Cuenta.Report = this;
            Por_Cuenta.Watermark = Por_Cuenta_Watermark;
            PageHeaderBand1.Page = Por_Cuenta;
            PageHeaderBand1.Parent = Por_Cuenta;
            Text29.Page = Por_Cuenta;
            Text29.Parent = PageHeaderBand1;
            Text50.Page = Por_Cuenta;
            Text50.Parent = PageHeaderBand1;
            Text51.Page = Por_Cuenta;
            Text51.Parent = PageHeaderBand1;
            Text38.Page = Por_Cuenta;
            Text38.Parent = PageHeaderBand1;
            Text40.Page = Por_Cuenta;
            Text40.Parent = PageHeaderBand1;
            Text39.Page = Por_Cuenta;
            Text39.Parent = PageHeaderBand1;
            Text42.Page = Por_Cuenta;
            Text42.Parent = PageHeaderBand1;
            Text44.Page = Por_Cuenta;
            Text44.Parent = PageHeaderBand1;
            Text45.Page = Por_Cuenta;
            Text45.Parent = PageHeaderBand1;
            Text77.Page = Por_Cuenta;
            Text77.Parent = PageHeaderBand1;
            Text78.Page = Por_Cuenta;
            Text78.Parent = PageHeaderBand1;
            PageFooterBand1.Page = Por_Cuenta;
            PageFooterBand1.Parent = Por_Cuenta;
            Text65.Page = Por_Cuenta;
            Text65.Parent = PageFooterBand1;
            GroupHeaderBand3.Page = Por_Cuenta;
            GroupHeaderBand3.Parent = Por_Cuenta;
            Text102.Page = Por_Cuenta;
            Text102.Parent = GroupHeaderBand3;
            Text103.Page = Por_Cuenta;
            Text103.Parent = GroupHeaderBand3;
            Text104.Page = Por_Cuenta;
            Text104.Parent = GroupHeaderBand3;
            GroupHeaderBand4.Page = Por_Cuenta;
            GroupHeaderBand4.Parent = Por_Cuenta;
            Text57.Page = Por_Cuenta;
            Text57.Parent = GroupHeaderBand4;
            Text58.Page = Por_Cuenta;
            Text58.Parent = GroupHeaderBand4;
            Text59.Page = Por_Cuenta;
            Text59.Parent = GroupHeaderBand4;
            HeaderBand2.Page = Por_Cuenta;
            HeaderBand2.Parent = Por_Cuenta;
            Text84.Page = Por_Cuenta;
            Text84.Parent = HeaderBand2;
            Text85.Page = Por_Cuenta;
            Text85.Parent = HeaderBand2;
            Text86.Page = Por_Cuenta;
            Text86.Parent = HeaderBand2;
            Text87.Page = Por_Cuenta;
            Text87.Parent = HeaderBand2;
            Text88.Page = Por_Cuenta;
            Text88.Parent = HeaderBand2;
            Text89.Page = Por_Cuenta;
            Text89.Parent = HeaderBand2;
            Text90.Page = Por_Cuenta;
            Text90.Parent = HeaderBand2;
            Text91.Page = Por_Cuenta;
            Text91.Parent = HeaderBand2;
            Text92.Page = Por_Cuenta;
            Text92.Parent = HeaderBand2;
            Text93.Page = Por_Cuenta;
            Text93.Parent = HeaderBand2;
            Text94.Page = Por_Cuenta;
            Text94.Parent = HeaderBand2;
            Text95.Page = Por_Cuenta;
            Text95.Parent = HeaderBand2;
            HeaderBand3.Page = Por_Cuenta;
            HeaderBand3.Parent = Por_Cuenta;
            Text116.Page = Por_Cuenta;
            Text116.Parent = HeaderBand3;
            Text108.Page = Por_Cuenta;
            Text108.Parent = HeaderBand3;
            Text110.Page = Por_Cuenta;
            Text110.Parent = HeaderBand3;
            Text115.Page = Por_Cuenta;
            Text115.Parent = HeaderBand3;
            Datasp_conAnalisisCtaCte.Page = Por_Cuenta;
            Datasp_conAnalisisCtaCte.Parent = Por_Cuenta;
            Text126.Page = Por_Cuenta;
            Text126.Parent = Datasp_conAnalisisCtaCte;
            Text118.Page = Por_Cuenta;
            Text118.Parent = Datasp_conAnalisisCtaCte;
            Text117.Page = Por_Cuenta;
            Text117.Parent = Datasp_conAnalisisCtaCte;
            Text119.Page = Por_Cuenta;
            Text119.Parent = Datasp_conAnalisisCtaCte;
            Text120.Page = Por_Cuenta;
            Text120.Parent = Datasp_conAnalisisCtaCte;
            Text121.Page = Por_Cuenta;
            Text121.Parent = Datasp_conAnalisisCtaCte;
            Text122.Page = Por_Cuenta;
            Text122.Parent = Datasp_conAnalisisCtaCte;
            Text125.Page = Por_Cuenta;
            Text125.Parent = Datasp_conAnalisisCtaCte;
            Text123.Page = Por_Cuenta;
            Text123.Parent = Datasp_conAnalisisCtaCte;
            Text124.Page = Por_Cuenta;
            Text124.Parent = Datasp_conAnalisisCtaCte;
            Text127.Page = Por_Cuenta;
            Text127.Parent = Datasp_conAnalisisCtaCte;
            Text128.Page = Por_Cuenta;
            Text128.Parent = Datasp_conAnalisisCtaCte;
            GroupFooterBand1.Page = Por_Cuenta;
            GroupFooterBand1.Parent = Por_Cuenta;
            Text63.Page = Por_Cuenta;
            Text63.Parent = GroupFooterBand1;
            Text74.Page = Por_Cuenta;
            Text74.Parent = GroupFooterBand1;
            GroupHeaderBand3.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand3__GetValue);
            GroupHeaderBand4.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand4__GetValue);
            GroupHeaderBand4.BeginRender += new System.EventHandler(this.GroupHeaderBand4__BeginRender);
            GroupHeaderBand4.EndRender += new System.EventHandler(this.GroupHeaderBand4__EndRender);
            GroupHeaderBand4.Rendering += new System.EventHandler(this.GroupHeaderBand4__Rendering);
            GroupHeaderBand4.BeforePrint += new System.EventHandler(this.GroupHeaderBand4_Conditions);
            HeaderBand2.BeforePrint += new System.EventHandler(this.HeaderBand2_Conditions);
            HeaderBand3.BeforePrint += new System.EventHandler(this.HeaderBand3_Conditions);
            Text126.BeforePrint += new System.EventHandler(this.Text126_Conditions);
            Text118.BeforePrint += new System.EventHandler(this.Text118_Conditions);
            Text118.GetTag += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text118__GetTag);
            Text117.BeforePrint += new System.EventHandler(this.Text117_Conditions);
            Text119.BeforePrint += new System.EventHandler(this.Text119_Conditions);
            Text120.BeforePrint += new System.EventHandler(this.Text120_Conditions);
            Text121.BeforePrint += new System.EventHandler(this.Text121_Conditions);
            Text122.BeforePrint += new System.EventHandler(this.Text122_Conditions);
            Text125.BeforePrint += new System.EventHandler(this.Text125_Conditions);
            Text123.BeforePrint += new System.EventHandler(this.Text123_Conditions);
            Text123.GetTag += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text123__GetTag);
            Text123.GetToolTip += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text123__GetToolTip);
            Text124.BeforePrint += new System.EventHandler(this.Text124_Conditions);
            Text124.GetTag += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text124__GetTag);
            Text124.GetToolTip += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text124__GetToolTip);
            Text127.BeforePrint += new System.EventHandler(this.Text127_Conditions);
            Text127.AfterPrint += new System.EventHandler(this.Text127_AfterPrint);
            Text128.BeforePrint += new System.EventHandler(this.Text128_Conditions);
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            PageHeaderBand1.Components.Clear();
            PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text29,
                    Text50,
                    Text51,
                    Text38,
                    Text40,
                    Text39,
                    Text42,
                    Text44,
                    Text45,
                    Text77,
                    Text78});
            PageFooterBand1.Components.Clear();
            PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text65});
            GroupHeaderBand3.Components.Clear();
            GroupHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text102,
                    Text103,
                    Text104});
            GroupHeaderBand4.Components.Clear();
            GroupHeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text57,
                    Text58,
                    Text59});
            HeaderBand2.Components.Clear();
            HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text84,
                    Text85,
                    Text86,
                    Text87,
                    Text88,
                    Text89,
                    Text90,
                    Text91,
                    Text92,
                    Text93,
                    Text94,
                    Text95});
            HeaderBand3.Components.Clear();
            HeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text116,
                    Text108,
                    Text110,
                    Text115});
            Datasp_conAnalisisCtaCte.Components.Clear();
            Datasp_conAnalisisCtaCte.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text126,
                    Text118,
                    Text117,
                    Text119,
                    Text120,
                    Text121,
                    Text122,
                    Text125,
                    Text123,
                    Text124,
                    Text127,
                    Text128});
            GroupFooterBand1.Components.Clear();
            GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text63,
                    Text74});
            Por_Cuenta.Components.Clear();
            Por_Cuenta.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    PageHeaderBand1,
                    PageFooterBand1,
                    GroupHeaderBand3,
                    GroupHeaderBand4,
                    HeaderBand2,
                    HeaderBand3,
                    Datasp_conAnalisisCtaCte,
                    GroupFooterBand1});
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                    Por_Cuenta});
            sp_conAnalisisCtaCte.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("TipoComprobante", "TipoComprobante", "TipoComprobante", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("NombreCuenta", "NombreCuenta", "NombreCuenta", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("clasificacion", "clasificacion", "clasificacion", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha", "fecha", "fecha", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("debe", "debe", "debe", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("haber", "haber", "haber", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("ctacte", "ctacte", "ctacte", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("digcte", "digcte", "digcte", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nomcte", "nomcte", "nomcte", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_docto", "tipo_docto", "tipo_docto", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("NombreDocto", "NombreDocto", "NombreDocto", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("num_docto", "num_docto", "num_docto", typeof(System.Int64)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("vencimiento", "vencimiento", "vencimiento", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("uni_negocio", "uni_negocio", "uni_negocio", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("UnidadNegocio", "UnidadNegocio", "UnidadNegocio", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldo_docto", "saldo_docto", "saldo_docto", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Tipo", "Tipo", "Tipo", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("alias_doc", "alias_doc", "alias_doc", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("sistema", "sistema", "sistema", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tooltipdoc", "tooltipdoc", "tooltipdoc", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(System.String))});
            sp_conAnalisisCtaCte.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecini", 4, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecfin", 4, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctacteini", 22, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctactefin", 22, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctaini", 22, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctafin", 22, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@betaCtaCte", 2, 0)});
            this.DataSources.Add(sp_conAnalisisCtaCte);
            sp_Registro_Sel.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idcomuna", "idcomuna", "idcomuna", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("empresa", "empresa", "empresa", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rutemp", "rutemp", "rutemp", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("digemp", "digemp", "digemp", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("diremp", "diremp", "diremp", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("regemp", "regemp", "regemp", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("ciudad", "ciudad", "ciudad", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fonemp1", "fonemp1", "fonemp1", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("faxemp1", "faxemp1", "faxemp1", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("emaemp", "emaemp", "emaemp", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("giremp", "giremp", "giremp", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_postal", "codigo_postal", "codigo_postal", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_actividad", "codigo_actividad", "codigo_actividad", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_rep", "nombre_rep", "nombre_rep", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut_rep", "rut_rep", "rut_rep", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("dv_rep", "dv_rep", "dv_rep", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("giro", "giro", "giro", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("oficina_sii", "oficina_sii", "oficina_sii", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol", "fecha_resol", "fecha_resol", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol", "numero_resol", "numero_resol", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("observaciones", "observaciones", "observaciones", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(System.String))});
            this.DataSources.Add(sp_Registro_Sel);
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPeldarexAlremex", "ConexiónPeldarexAlremex", "Data Source=127.0.0.1,14330;Initial Catalog=PELDAREX_760000000;Integrated Security=False;Connect Timeout=40", false));
            sp_conAnalisisCtaCte.Connecting += new System.EventHandler(this.Getsp_conAnalisisCtaCte_SqlCommand);
            sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
        }
        #endregion StiReport Designer generated code - do not modify
    }
}
