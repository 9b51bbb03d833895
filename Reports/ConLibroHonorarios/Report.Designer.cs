// Creation of the report's pages, bands, texts and data sources (the Stimulsoft generator's InitializeComponent), with the handlers of Reports.cs and Report.cs wired.
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region StiReport Designer generated code - do not modify
        private void InitializeComponent()
        {
            this.sp_Registro_Sel = new sp_Registro_SelDataSource();
            this.DatosUnidadIni = new DatosUnidadIniDataSource();
            this.DatosUnidadFin = new DatosUnidadFinDataSource();
            this.venUnidad = new venUnidadDataSource();
            this.sp_conLibro_Honorarios = new sp_conLibro_HonorariosDataSource();
            this.periodos = new periodosDataSource();
            this.meses = new mesesDataSource();
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "periodo", "periodo", "", typeof(System.String), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "mes", "mes", "", typeof(System.Int64), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "rut", "rut", "", typeof(System.String), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "UnidadIni", "UnidadIni", "", typeof(System.Int32), "-1", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "FECINI", "FECINI", "", typeof(System.DateTime), "Today", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Expression, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "FECFIN", "FECFIN", "", typeof(System.DateTime), "Today", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Expression, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Sucursales", "Sucursales", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "UnidadFin", "UnidadFin", "", typeof(System.Int32), "-1", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RutEmpresa", "RutEmpresa", "", typeof(System.String), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Coddoc", "Coddoc", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "identificadorEmp", "identificadorEmp", "", typeof(System.String), "Rut", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.NeedsCompiling = false;
            this.periodo = "0";
            this.mes = 0L;
            this.rut = "0";
            this.UnidadIni = -1;
            this.FECINI = this.Today;
            this.FECFIN = this.Today;
            this.Sucursales = 0;
            this.UnidadFin = -1;
            this.RutEmpresa = "";
            this.Coddoc = 0;
            this.identificadorEmp = "Rut";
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
            Principal = new Stimulsoft.Report.Components.StiPage();
            Principal.Guid = null;
            Principal.Name = "Principal";
            Principal.PageHeight = 27.94;
            Principal.PageWidth = 21.59;
            Principal.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            Principal.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
            Principal.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 2, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Principal.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            PageHeaderBand1 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            PageHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 19.6, 1);
            PageHeaderBand1.Name = "PageHeaderBand1";
            PageHeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PageHeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text5 = new Stimulsoft.Report.Components.StiText();
            Text5.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 5, 0.4);
            Text5.Name = "Text5";
            Text5.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text5__GetValue);
            Text5.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text5.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text5.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text5.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text5.Font = new System.Drawing.Font("Arial", 7F);
            Text5.Guid = null;
            Text5.Indicator = null;
            Text5.Interaction = null;
            Text5.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text5.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text5.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text23 = new Stimulsoft.Report.Components.StiText();
            Text23.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4, 0.5, 4, 0.4);
            Text23.Name = "Text23";
            Text23.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text23__GetValue);
            Text23.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text23.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text23.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text23.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text23.Font = new System.Drawing.Font("Arial", 7F);
            Text23.Guid = null;
            Text23.Indicator = null;
            Text23.Interaction = null;
            Text23.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text23.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text23.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text1 = new Stimulsoft.Report.Components.StiText();
            Text1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(5, 0.05, 14.6, 0.4);
            Text1.Name = "Text1";
            Text1.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text1__GetValue);
            Text1.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text1.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text1.Font = new System.Drawing.Font("Arial", 7F);
            Text1.Guid = null;
            Text1.Indicator = null;
            Text1.Interaction = null;
            Text1.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text1.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text1.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text6 = new Stimulsoft.Report.Components.StiText();
            Text6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.5, 4, 0.4);
            Text6.Name = "Text6";
            Text6.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text6__GetValue);
            Text6.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text6.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text6.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text6.Font = new System.Drawing.Font("Arial", 7F);
            Text6.Guid = null;
            Text6.Indicator = null;
            Text6.Interaction = null;
            Text6.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text6.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text6.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text47 = new Stimulsoft.Report.Components.StiText();
            Text47.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(8, 0.5, 11.6, 0.4);
            Text47.Name = "Text47";
            Text47.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text47__GetValue);
            Text47.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text47.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text47.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text47.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text47.Font = new System.Drawing.Font("Arial", 7F);
            Text47.Guid = null;
            Text47.Indicator = null;
            Text47.Interaction = null;
            Text47.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text47.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text47.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text47.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            PageFooterBand1 = new Stimulsoft.Report.Components.StiPageFooterBand();
            PageFooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.75, 19.6, 0.55);
            PageFooterBand1.Name = "PageFooterBand1";
            PageFooterBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PageFooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text36 = new Stimulsoft.Report.Components.StiText();
            Text36.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.0, 0.05, 9.8, 0.4);
            Text36.Name = "Text36";
            Text36.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text36__GetValue);
            Text36.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text36.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text36.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text36.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text36.Font = new System.Drawing.Font("Arial", 7F);
            Text36.Guid = null;
            Text36.Indicator = null;
            Text36.Interaction = null;
            Text36.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text36.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text36.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiTimeFormatService("HH:mm");
            Text36.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text26 = new Stimulsoft.Report.Components.StiText();
            Text26.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.8, 0.05, 9.8, 0.4);
            Text26.Name = "Text26";
            Text26.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text26__GetValue);
            Text26.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text26.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text26.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text26.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text26.Font = new System.Drawing.Font("Arial", 7F);
            Text26.Guid = null;
            Text26.Indicator = null;
            Text26.Interaction = null;
            Text26.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text26.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text26.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand3 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.5, 19.6, 0.2);
            GroupHeaderBand3.Name = "GroupHeaderBand3";
            GroupHeaderBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            GroupHeaderBand4 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.9, 19.6, 0.55);
            GroupHeaderBand4.Name = "GroupHeaderBand4";
            GroupHeaderBand4.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text34 = new Stimulsoft.Report.Components.StiText();
            Text34.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4, 0.4);
            Text34.Name = "Text34";
            Text34.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text34__GetValue);
            Text34.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text34.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text34.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text34.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text34.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text34.Guid = null;
            Text34.Indicator = null;
            Text34.Interaction = null;
            Text34.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text34.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text34.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text35 = new Stimulsoft.Report.Components.StiText();
            Text35.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4, 0.05, 4, 0.4);
            Text35.Name = "Text35";
            Text35.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text35__GetValue);
            Text35.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text35.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text35.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text35.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text35.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text35.Guid = null;
            Text35.Indicator = null;
            Text35.Interaction = null;
            Text35.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text35.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text35.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand1 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.65, 19.6, 0.2);
            GroupHeaderBand1.Name = "GroupHeaderBand1";
            GroupHeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            HeaderBand1 = new Stimulsoft.Report.Components.StiHeaderBand();
            HeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.05, 19.6, 0.55);
            HeaderBand1.Name = "HeaderBand1";
            HeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            HeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text11 = new Stimulsoft.Report.Components.StiText();
            Text11.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.6, 0.05, 1.8, 0.4);
            Text11.Name = "Text11";
            Text11.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text11__GetValue);
            Text11.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text11.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text11.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text11.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text11.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text11.Guid = null;
            Text11.Indicator = null;
            Text11.Interaction = null;
            Text11.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text11.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text11.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text4 = new Stimulsoft.Report.Components.StiText();
            Text4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(5.5, 0.05, 5, 0.4);
            Text4.Name = "Text4";
            Text4.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text4__GetValue);
            Text4.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text4.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text4.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text4.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text4.Guid = null;
            Text4.Indicator = null;
            Text4.Interaction = null;
            Text4.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text4.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text4.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text7 = new Stimulsoft.Report.Components.StiText();
            Text7.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 1.6, 0.4);
            Text7.Name = "Text7";
            Text7.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text7__GetValue);
            Text7.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text7.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text7.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text7.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text7.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text7.Guid = null;
            Text7.Indicator = null;
            Text7.Interaction = null;
            Text7.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text7.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text7.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text2 = new Stimulsoft.Report.Components.StiText();
            Text2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.6, 0.05, 2.33, 0.4);
            Text2.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text2.Name = "Text2";
            Text2.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text2__GetValue);
            Text2.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text2.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text2.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text2.Guid = null;
            Text2.Indicator = null;
            Text2.Interaction = null;
            Text2.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text2.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text2.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text3 = new Stimulsoft.Report.Components.StiText();
            Text3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.93, 0.05, 2.33, 0.4);
            Text3.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text3.Name = "Text3";
            Text3.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text3__GetValue);
            Text3.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text3.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text3.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text3.Guid = null;
            Text3.Indicator = null;
            Text3.Interaction = null;
            Text3.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text3.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text3.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text8 = new Stimulsoft.Report.Components.StiText();
            Text8.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.26, 0.05, 2.34, 0.4);
            Text8.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text8.Name = "Text8";
            Text8.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text8__GetValue);
            Text8.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text8.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text8.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text8.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text8.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text8.Guid = null;
            Text8.Indicator = null;
            Text8.Interaction = null;
            Text8.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text8.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text8.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text28 = new Stimulsoft.Report.Components.StiText();
            Text28.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.4, 0.05, 2.1, 0.4);
            Text28.Name = "Text28";
            Text28.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text28__GetValue);
            Text28.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text28.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text28.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text28.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text28.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text28.Guid = null;
            Text28.Indicator = null;
            Text28.Interaction = null;
            Text28.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text28.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text28.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text48 = new Stimulsoft.Report.Components.StiText();
            Text48.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.5, 0.05, 2.1, 0.4);
            Text48.Name = "Text48";
            Text48.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text48__GetValue);
            Text48.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text48.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text48.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text48.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text48.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text48.Guid = null;
            Text48.Indicator = null;
            Text48.Interaction = null;
            Text48.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text48.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text48.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_venLibro_Venta = new Stimulsoft.Report.Components.StiDataBand();
            Datasp_venLibro_Venta.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.8, 19.6, 0.55);
            Datasp_venLibro_Venta.DataSourceName = "sp_conLibro_Honorarios";
            Datasp_venLibro_Venta.Name = "Datasp_venLibro_Venta";
            Datasp_venLibro_Venta.Sort = new string[] {
                    "ASC",
                    "periodo",
                    "ASC",
                    "mes",
                    "ASC",
                    "tipo",
                    "ASC",
                    "numero"};
            Datasp_venLibro_Venta.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_venLibro_Venta.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text10 = new Stimulsoft.Report.Components.StiText();
            Text10.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 1.6, 0.4);
            Text10.Name = "Text10";
            Text10.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text10__GetValue);
            Text10.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text10.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text10.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text10.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text10.Font = new System.Drawing.Font("Arial", 7F);
            Text10.Guid = null;
            Text10.Indicator = null;
            Text10.Interaction = null;
            Text10.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text10.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text10.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text24 = new Stimulsoft.Report.Components.StiText();
            Text24.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.6, 0.05, 1.8, 0.4);
            Text24.Name = "Text24";
            Text24.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text24__GetValue);
            Text24.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text24.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text24.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text24.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text24.Font = new System.Drawing.Font("Arial", 7F);
            Text24.Guid = null;
            Text24.Indicator = null;
            Text24.Interaction = null;
            Text24.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text24.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text24.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text24.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text25 = new Stimulsoft.Report.Components.StiText();
            Text25.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(5.5, 0.05, 5, 0.4);
            Text25.Name = "Text25";
            Text25.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text25__GetValue);
            Text25.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text25.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text25.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text25.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text25.Font = new System.Drawing.Font("Arial", 7F);
            Text25.Guid = null;
            Text25.Indicator = null;
            Text25.Interaction = null;
            Text25.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text25.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text25.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text29 = new Stimulsoft.Report.Components.StiText();
            Text29.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.4, 0.05, 2.1, 0.4);
            Text29.Name = "Text29";
            Text29.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text29__GetValue);
            Text29.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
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
            Text30 = new Stimulsoft.Report.Components.StiText();
            Text30.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.5, 0.05, 2.1, 0.4);
            Text30.Name = "Text30";
            Text30.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text30__GetValue);
            Text30.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text30.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text30.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text30.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text30.Font = new System.Drawing.Font("Arial", 7F);
            Text30.Guid = null;
            Text30.Indicator = null;
            Text30.Interaction = null;
            Text30.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text30.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text30.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text13 = new Stimulsoft.Report.Components.StiText();
            Text13.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.6, 0.05, 2.33, 0.4);
            Text13.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text13.Name = "Text13";
            Text13.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text13__GetValue);
            Text13.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text13.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text13.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text13.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text13.Font = new System.Drawing.Font("Arial", 7F);
            Text13.Guid = null;
            Text13.Indicator = null;
            Text13.Interaction = null;
            Text13.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text13.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text13.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text13.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text31 = new Stimulsoft.Report.Components.StiText();
            Text31.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.93, 0.05, 2.33, 0.4);
            Text31.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text31.Name = "Text31";
            Text31.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text31__GetValue);
            Text31.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text31.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text31.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text31.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text31.Font = new System.Drawing.Font("Arial", 7F);
            Text31.Guid = null;
            Text31.Indicator = null;
            Text31.Interaction = null;
            Text31.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text31.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text31.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text31.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text33 = new Stimulsoft.Report.Components.StiText();
            Text33.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.26, 0.05, 2.34, 0.4);
            Text33.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text33.Name = "Text33";
            Text33.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text33__GetValue);
            Text33.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text33.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text33.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text33.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text33.Font = new System.Drawing.Font("Arial", 7F);
            Text33.Guid = null;
            Text33.Indicator = null;
            Text33.Interaction = null;
            Text33.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text33.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text33.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text33.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupFooterBand1 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.55, 19.6, 0.55);
            GroupFooterBand1.Name = "GroupFooterBand1";
            GroupFooterBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupFooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text79 = new Stimulsoft.Report.Components.StiText();
            Text79.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 12.6, 0.4);
            Text79.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text79.Name = "Text79";
            Text79.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text79__GetValue);
            Text79.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text79.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text79.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text79.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text79.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text79.Guid = null;
            Text79.Indicator = null;
            Text79.Interaction = null;
            Text79.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text79.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text79.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text41 = new Stimulsoft.Report.Components.StiText();
            Text41.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.6, 0.05, 2.33, 0.4);
            Text41.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text41.Name = "Text41";
            Text41.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text41__GetValue);
            Text41.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text41.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text41.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text41.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text41.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text41.Guid = null;
            Text41.Indicator = null;
            Text41.Interaction = null;
            Text41.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text41.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text41.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text41.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text40 = new Stimulsoft.Report.Components.StiText();
            Text40.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.93, 0.05, 2.33, 0.4);
            Text40.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text40.Name = "Text40";
            Text40.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text40__GetValue);
            Text40.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text40.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text40.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text40.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text40.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text40.Guid = null;
            Text40.Indicator = null;
            Text40.Interaction = null;
            Text40.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text40.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text40.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text40.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text42 = new Stimulsoft.Report.Components.StiText();
            Text42.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.26, 0.05, 2.34, 0.4);
            Text42.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text42.Name = "Text42";
            Text42.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text42__GetValue);
            Text42.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text42.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text42.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text42.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text42.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text42.Guid = null;
            Text42.Indicator = null;
            Text42.Interaction = null;
            Text42.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text42.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text42.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text42.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            FooterBand1 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 5.3, 19.6, 0.55);
            FooterBand1.Name = "FooterBand1";
            FooterBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            FooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text22 = new Stimulsoft.Report.Components.StiText();
            Text22.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 12.6, 0.4);
            Text22.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text22.Name = "Text22";
            Text22.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text22__GetValue);
            Text22.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text22.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text22.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text22.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text22.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text22.Guid = null;
            Text22.Indicator = null;
            Text22.Interaction = null;
            Text22.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text22.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text22.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text27 = new Stimulsoft.Report.Components.StiText();
            Text27.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.6, 0.05, 2.33, 0.4);
            Text27.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text27.Name = "Text27";
            Text27.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text27__GetValue);
            Text27.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text27.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text27.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text27.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text27.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text27.Guid = null;
            Text27.Indicator = null;
            Text27.Interaction = null;
            Text27.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text27.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text27.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text27.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text49 = new Stimulsoft.Report.Components.StiText();
            Text49.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.93, 0.05, 2.33, 0.4);
            Text49.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text49.Name = "Text49";
            Text49.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text49__GetValue);
            Text49.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text49.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text49.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text49.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text49.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text49.Guid = null;
            Text49.Indicator = null;
            Text49.Interaction = null;
            Text49.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text49.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text49.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text49.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text50 = new Stimulsoft.Report.Components.StiText();
            Text50.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.26, 0.05, 2.34, 0.4);
            Text50.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text50.Name = "Text50";
            Text50.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text50__GetValue);
            Text50.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text50.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text50.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text50.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text50.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text50.Guid = null;
            Text50.Indicator = null;
            Text50.Interaction = null;
            Text50.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text50.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text50.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text50.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Principal_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            Principal_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            Principal_Watermark.Image = null;
            Principal_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(50)), ((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0))));
            Resumen = new Stimulsoft.Report.Components.StiPage();
            Resumen.Guid = null;
            Resumen.Name = "Resumen";
            Resumen.PageHeight = 27.94;
            Resumen.PageWidth = 21.59;
            Resumen.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            Resumen.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
            Resumen.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 2, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Resumen.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            PageHeaderBand2 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            PageHeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 19.6, 1.85);
            PageHeaderBand2.Name = "PageHeaderBand2";
            PageHeaderBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PageHeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text32 = new Stimulsoft.Report.Components.StiText();
            Text32.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 5, 0.4);
            Text32.Name = "Text32";
            Text32.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text32__GetValue);
            Text32.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text32.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text32.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text32.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text32.Font = new System.Drawing.Font("Arial", 7F);
            Text32.Guid = null;
            Text32.Indicator = null;
            Text32.Interaction = null;
            Text32.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text32.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text32.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text60 = new Stimulsoft.Report.Components.StiText();
            Text60.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(5, 0.05, 9.6, 0.4);
            Text60.Name = "Text60";
            Text60.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text60__GetValue);
            Text60.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text60.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text60.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text60.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text60.Font = new System.Drawing.Font("Arial", 7F);
            Text60.Guid = null;
            Text60.Indicator = null;
            Text60.Interaction = null;
            Text60.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text60.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text60.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text61 = new Stimulsoft.Report.Components.StiText();
            Text61.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0.05, 5, 0.4);
            Text61.Name = "Text61";
            Text61.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text61__GetValue);
            Text61.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text61.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text61.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text61.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text61.Font = new System.Drawing.Font("Arial", 7F);
            Text61.Guid = null;
            Text61.Indicator = null;
            Text61.Interaction = null;
            Text61.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text61.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text61.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text61.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text21 = new Stimulsoft.Report.Components.StiText();
            Text21.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.95, 19.6, 0.4);
            Text21.Name = "Text21";
            Text21.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text21__GetValue);
            Text21.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text21.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text21.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text21.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text21.Font = new System.Drawing.Font("Arial", 7F);
            Text21.Guid = null;
            Text21.Indicator = null;
            Text21.Interaction = null;
            Text21.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text21.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text21.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text46 = new Stimulsoft.Report.Components.StiText();
            Text46.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6, 1.4, 2, 0.4);
            Text46.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text46.Name = "Text46";
            Text46.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text46__GetValue);
            Text46.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text46.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text46.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text46.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text46.Font = new System.Drawing.Font("Arial", 7F);
            Text46.Guid = null;
            Text46.Indicator = null;
            Text46.Interaction = null;
            Text46.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text46.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text46.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text15 = new Stimulsoft.Report.Components.StiText();
            Text15.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.4, 7.6, 0.4);
            Text15.Name = "Text15";
            Text15.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text15__GetValue);
            Text15.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text15.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text15.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text15.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text15.Font = new System.Drawing.Font("Arial", 7F);
            Text15.Guid = null;
            Text15.Indicator = null;
            Text15.Interaction = null;
            Text15.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text15.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text15.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text14 = new Stimulsoft.Report.Components.StiText();
            Text14.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.5, 1.2, 0.4);
            Text14.Name = "Text14";
            Text14.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text14__GetValue);
            Text14.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text14.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text14.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text14.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text14.Font = new System.Drawing.Font("Arial", 7F);
            Text14.Guid = null;
            Text14.Indicator = null;
            Text14.Interaction = null;
            Text14.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text14.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text14.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text16 = new Stimulsoft.Report.Components.StiText();
            Text16.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4, 0.5, 1.2, 0.4);
            Text16.Name = "Text16";
            Text16.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text16__GetValue);
            Text16.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text16.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text16.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text16.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text16.Font = new System.Drawing.Font("Arial", 7F);
            Text16.Guid = null;
            Text16.Indicator = null;
            Text16.Interaction = null;
            Text16.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text16.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text16.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text17 = new Stimulsoft.Report.Components.StiText();
            Text17.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.2, 0.5, 2.8, 0.4);
            Text17.Name = "Text17";
            Text17.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text17__GetValue);
            Text17.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text17.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text17.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text17.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text17.Font = new System.Drawing.Font("Arial", 7F);
            Text17.Guid = null;
            Text17.Indicator = null;
            Text17.Interaction = null;
            Text17.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text17.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text17.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text17.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text18 = new Stimulsoft.Report.Components.StiText();
            Text18.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(5.2, 0.5, 2.8, 0.4);
            Text18.Name = "Text18";
            Text18.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text18__GetValue);
            Text18.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text18.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text18.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text18.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text18.Font = new System.Drawing.Font("Arial", 7F);
            Text18.Guid = null;
            Text18.Indicator = null;
            Text18.Interaction = null;
            Text18.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text18.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text18.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text18.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text20 = new Stimulsoft.Report.Components.StiText();
            Text20.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(8, 0.5, 11.6, 0.4);
            Text20.Name = "Text20";
            Text20.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text20__GetValue);
            Text20.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text20.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text20.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text20.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text20.Font = new System.Drawing.Font("Arial", 7F);
            Text20.Guid = null;
            Text20.Indicator = null;
            Text20.Interaction = null;
            Text20.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text20.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text20.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text20.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text37 = new Stimulsoft.Report.Components.StiText();
            Text37.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.6, 1.4, 3.33, 0.4);
            Text37.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text37.Name = "Text37";
            Text37.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text37__GetValue);
            Text37.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text37.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text37.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text37.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text37.Font = new System.Drawing.Font("Arial", 7F);
            Text37.Guid = null;
            Text37.Indicator = null;
            Text37.Interaction = null;
            Text37.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text37.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text37.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text38 = new Stimulsoft.Report.Components.StiText();
            Text38.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.93, 1.4, 3.33, 0.4);
            Text38.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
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
            Text39 = new Stimulsoft.Report.Components.StiText();
            Text39.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.26, 1.4, 3.34, 0.4);
            Text39.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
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
            PageFooterBand2 = new Stimulsoft.Report.Components.StiPageFooterBand();
            PageFooterBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.2, 19.6, 0.55);
            PageFooterBand2.Name = "PageFooterBand2";
            PageFooterBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PageFooterBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text9 = new Stimulsoft.Report.Components.StiText();
            Text9.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.0, 0.05, 9.8, 0.4);
            Text9.Name = "Text9";
            Text9.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text9__GetValue);
            Text9.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text9.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text9.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text9.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text9.Font = new System.Drawing.Font("Arial", 7F);
            Text9.Guid = null;
            Text9.Indicator = null;
            Text9.Interaction = null;
            Text9.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text9.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text9.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiTimeFormatService("HH:mm");
            Text9.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text12 = new Stimulsoft.Report.Components.StiText();
            Text12.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.8, 0.05, 9.8, 0.4);
            Text12.Name = "Text12";
            Text12.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text12__GetValue);
            Text12.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text12.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text12.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text12.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text12.Font = new System.Drawing.Font("Arial", 7F);
            Text12.Guid = null;
            Text12.Indicator = null;
            Text12.Interaction = null;
            Text12.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text12.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text12.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand2 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.95, 19.6, 0.55);
            GroupHeaderBand2.Name = "GroupHeaderBand2";
            GroupHeaderBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text43 = new Stimulsoft.Report.Components.StiText();
            Text43.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.6, 0.05, 3.33, 0.4);
            Text43.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text43.Name = "Text43";
            Text43.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text43__GetValue);
            Text43.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text43.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text43.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text43.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text43.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text43.Guid = null;
            Text43.Indicator = null;
            Text43.Interaction = null;
            Text43.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text43.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text43.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text43.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text44 = new Stimulsoft.Report.Components.StiText();
            Text44.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.93, 0.05, 3.33, 0.4);
            Text44.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text44.Name = "Text44";
            Text44.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text44__GetValue);
            Text44.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text44.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text44.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text44.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text44.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text44.Guid = null;
            Text44.Indicator = null;
            Text44.Interaction = null;
            Text44.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text44.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text44.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text44.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text45 = new Stimulsoft.Report.Components.StiText();
            Text45.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.26, 0.05, 3.34, 0.4);
            Text45.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text45.Name = "Text45";
            Text45.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text45__GetValue);
            Text45.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            Text45.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text45.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text45.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text45.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text45.Guid = null;
            Text45.Indicator = null;
            Text45.Interaction = null;
            Text45.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text45.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text45.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text45.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DataBand1 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.7, 19.6, 0.2);
            DataBand1.DataSourceName = "sp_conLibro_Honorarios";
            DataBand1.Name = "DataBand1";
            DataBand1.Sort = new string[] {
                    "ASC",
                    "tipo"};
            DataBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            GroupFooterBand2 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.1, 19.6, 0.2);
            GroupFooterBand2.Name = "GroupFooterBand2";
            GroupFooterBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupFooterBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            FooterBand2 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.5, 19.6, 0.2);
            FooterBand2.Name = "FooterBand2";
            FooterBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            FooterBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Resumen_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            Resumen_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            Resumen_Watermark.Image = null;
            Resumen_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(50)), ((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0))));
            Text41_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text40_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text42_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text27_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text49_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text50_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text43_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text44_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text45_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.AggregateFunctions = new object[] {
                    this.Text41_Sum,
                    this.Text40_Sum,
                    this.Text42_Sum,
                    this.Text27_Sum,
                    this.Text49_Sum,
                    this.Text50_Sum,
                    this.Text43_Sum,
                    this.Text44_Sum,
                    this.Text45_Sum};
            Report_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
            this.PrinterSettings = Report_PrinterSettings;
            Principal.Report = this;
            Principal.Watermark = Principal_Watermark;
            PageHeaderBand1.Page = Principal;
            PageHeaderBand1.Parent = Principal;
            Text5.Page = Principal;
            Text5.Parent = PageHeaderBand1;
            Text23.Page = Principal;
            Text23.Parent = PageHeaderBand1;
            Text1.Page = Principal;
            Text1.Parent = PageHeaderBand1;
            Text6.Page = Principal;
            Text6.Parent = PageHeaderBand1;
            Text47.Page = Principal;
            Text47.Parent = PageHeaderBand1;
            PageFooterBand1.Page = Principal;
            PageFooterBand1.Parent = Principal;
            Text36.Page = Principal;
            Text36.Parent = PageFooterBand1;
            Text26.Page = Principal;
            Text26.Parent = PageFooterBand1;
            GroupHeaderBand3.Page = Principal;
            GroupHeaderBand3.Parent = Principal;
            GroupHeaderBand4.Page = Principal;
            GroupHeaderBand4.Parent = Principal;
            Text34.Page = Principal;
            Text34.Parent = GroupHeaderBand4;
            Text35.Page = Principal;
            Text35.Parent = GroupHeaderBand4;
            GroupHeaderBand1.Page = Principal;
            GroupHeaderBand1.Parent = Principal;
            HeaderBand1.Page = Principal;
            HeaderBand1.Parent = Principal;
            Text11.Page = Principal;
            Text11.Parent = HeaderBand1;
            Text4.Page = Principal;
            Text4.Parent = HeaderBand1;
            Text7.Page = Principal;
            Text7.Parent = HeaderBand1;
            Text2.Page = Principal;
            Text2.Parent = HeaderBand1;
            Text3.Page = Principal;
            Text3.Parent = HeaderBand1;
            Text8.Page = Principal;
            Text8.Parent = HeaderBand1;
            Text28.Page = Principal;
            Text28.Parent = HeaderBand1;
            Text48.Page = Principal;
            Text48.Parent = HeaderBand1;
            Datasp_venLibro_Venta.Page = Principal;
            Datasp_venLibro_Venta.Parent = Principal;
            Text10.Page = Principal;
            Text10.Parent = Datasp_venLibro_Venta;
            Text24.Page = Principal;
            Text24.Parent = Datasp_venLibro_Venta;
            Text25.Page = Principal;
            Text25.Parent = Datasp_venLibro_Venta;
            Text29.Page = Principal;
            Text29.Parent = Datasp_venLibro_Venta;
            Text30.Page = Principal;
            Text30.Parent = Datasp_venLibro_Venta;
            Text13.Page = Principal;
            Text13.Parent = Datasp_venLibro_Venta;
            Text31.Page = Principal;
            Text31.Parent = Datasp_venLibro_Venta;
            Text33.Page = Principal;
            Text33.Parent = Datasp_venLibro_Venta;
            GroupFooterBand1.Page = Principal;
            GroupFooterBand1.Parent = Principal;
            Text79.Page = Principal;
            Text79.Parent = GroupFooterBand1;
            Text41.Page = Principal;
            Text41.Parent = GroupFooterBand1;
            Text40.Page = Principal;
            Text40.Parent = GroupFooterBand1;
            Text42.Page = Principal;
            Text42.Parent = GroupFooterBand1;
            FooterBand1.Page = Principal;
            FooterBand1.Parent = Principal;
            Text22.Page = Principal;
            Text22.Parent = FooterBand1;
            Text27.Page = Principal;
            Text27.Parent = FooterBand1;
            Text49.Page = Principal;
            Text49.Parent = FooterBand1;
            Text50.Page = Principal;
            Text50.Parent = FooterBand1;
            Resumen.Report = this;
            Resumen.Watermark = Resumen_Watermark;
            PageHeaderBand2.Page = Resumen;
            PageHeaderBand2.Parent = Resumen;
            Text32.Page = Resumen;
            Text32.Parent = PageHeaderBand2;
            Text60.Page = Resumen;
            Text60.Parent = PageHeaderBand2;
            Text61.Page = Resumen;
            Text61.Parent = PageHeaderBand2;
            Text21.Page = Resumen;
            Text21.Parent = PageHeaderBand2;
            Text46.Page = Resumen;
            Text46.Parent = PageHeaderBand2;
            Text15.Page = Resumen;
            Text15.Parent = PageHeaderBand2;
            Text14.Page = Resumen;
            Text14.Parent = PageHeaderBand2;
            Text16.Page = Resumen;
            Text16.Parent = PageHeaderBand2;
            Text17.Page = Resumen;
            Text17.Parent = PageHeaderBand2;
            Text18.Page = Resumen;
            Text18.Parent = PageHeaderBand2;
            Text20.Page = Resumen;
            Text20.Parent = PageHeaderBand2;
            Text37.Page = Resumen;
            Text37.Parent = PageHeaderBand2;
            Text38.Page = Resumen;
            Text38.Parent = PageHeaderBand2;
            Text39.Page = Resumen;
            Text39.Parent = PageHeaderBand2;
            PageFooterBand2.Page = Resumen;
            PageFooterBand2.Parent = Resumen;
            Text9.Page = Resumen;
            Text9.Parent = PageFooterBand2;
            Text12.Page = Resumen;
            Text12.Parent = PageFooterBand2;
            GroupHeaderBand2.Page = Resumen;
            GroupHeaderBand2.Parent = Resumen;
            Text43.Page = Resumen;
            Text43.Parent = GroupHeaderBand2;
            Text44.Page = Resumen;
            Text44.Parent = GroupHeaderBand2;
            Text45.Page = Resumen;
            Text45.Parent = GroupHeaderBand2;
            DataBand1.Page = Resumen;
            DataBand1.Parent = Resumen;
            GroupFooterBand2.Page = Resumen;
            GroupFooterBand2.Parent = Resumen;
            FooterBand2.Page = Resumen;
            FooterBand2.Parent = Resumen;
            GroupHeaderBand3.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand3__GetValue);
            GroupHeaderBand4.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand4__GetValue);
            GroupHeaderBand1.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand1__GetValue);
            GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
            Datasp_venLibro_Venta.BeginRender += new System.EventHandler(this.Datasp_venLibro_Venta__BeginRender);
            Datasp_venLibro_Venta.EndRender += new System.EventHandler(this.Datasp_venLibro_Venta__EndRender);
            Datasp_venLibro_Venta.Rendering += new System.EventHandler(this.Datasp_venLibro_Venta__Rendering);
            GroupHeaderBand2.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand2__GetValue);
            GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
            GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
            GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            PageHeaderBand1.Components.Clear();
            PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text5,
                    Text23,
                    Text1,
                    Text6,
                    Text47});
            PageFooterBand1.Components.Clear();
            PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text36,
                    Text26});
            GroupHeaderBand4.Components.Clear();
            GroupHeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text34,
                    Text35});
            HeaderBand1.Components.Clear();
            HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text11,
                    Text4,
                    Text7,
                    Text2,
                    Text3,
                    Text8,
                    Text28,
                    Text48});
            Datasp_venLibro_Venta.Components.Clear();
            Datasp_venLibro_Venta.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text10,
                    Text24,
                    Text25,
                    Text29,
                    Text30,
                    Text13,
                    Text31,
                    Text33});
            GroupFooterBand1.Components.Clear();
            GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text79,
                    Text41,
                    Text40,
                    Text42});
            FooterBand1.Components.Clear();
            FooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text22,
                    Text27,
                    Text49,
                    Text50});
            Principal.Components.Clear();
            Principal.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    PageHeaderBand1,
                    PageFooterBand1,
                    GroupHeaderBand3,
                    GroupHeaderBand4,
                    GroupHeaderBand1,
                    HeaderBand1,
                    Datasp_venLibro_Venta,
                    GroupFooterBand1,
                    FooterBand1});
            PageHeaderBand2.Components.Clear();
            PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text32,
                    Text60,
                    Text61,
                    Text21,
                    Text46,
                    Text15,
                    Text14,
                    Text16,
                    Text17,
                    Text18,
                    Text20,
                    Text37,
                    Text38,
                    Text39});
            PageFooterBand2.Components.Clear();
            PageFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text9,
                    Text12});
            GroupHeaderBand2.Components.Clear();
            GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text43,
                    Text44,
                    Text45});
            Resumen.Components.Clear();
            Resumen.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    PageHeaderBand2,
                    PageFooterBand2,
                    GroupHeaderBand2,
                    DataBand1,
                    GroupFooterBand2,
                    FooterBand2});
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                    Principal,
                    Resumen});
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
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("imagen1", "imagen1", "imagen1", typeof(System.Byte[])),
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
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(System.String))});
            this.DataSources.Add(sp_Registro_Sel);
            DatosUnidadIni.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(System.String))});
            this.DataSources.Add(DatosUnidadIni);
            DatosUnidadFin.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(System.String))});
            this.DataSources.Add(DatosUnidadFin);
            venUnidad.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(System.String))});
            this.DataSources.Add(venUnidad);
            sp_conLibro_Honorarios.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(System.Int64)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_ing", "fecha_ing", "fecha_ing", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_rec", "fecha_rec", "fecha_rec", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_vto", "fecha_vto", "fecha_vto", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("glosa", "glosa", "glosa", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("monto_total", "monto_total", "monto_total", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("monto_retencion", "monto_retencion", "monto_retencion", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("monto_liquido", "monto_liquido", "monto_liquido", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rutcte", "rutcte", "rutcte", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("digcte", "digcte", "digcte", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nomcte", "nomcte", "nomcte", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut", "rut", "rut", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("sucursal", "sucursal", "sucursal", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tc", "tc", "tc", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("num_compro", "num_compro", "num_compro", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Expr1", "Expr1", "Expr1", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fec_compro", "fec_compro", "fec_compro", typeof(System.DateTime))});
            sp_conLibro_Honorarios.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fechai", 4, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fechaf", 4, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@codunidesde", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@codunihasta", 8, 0)});
            this.DataSources.Add(sp_conLibro_Honorarios);
            periodos.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nom", "nom", "nom", typeof(System.String))});
            this.DataSources.Add(periodos);
            meses.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idmes", "idmes", "idmes", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(System.String))});
            this.DataSources.Add(meses);
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("CONECCIONAPRIXUS", "CONECCIONAPRIXUS", "Data Source=127.0.0.1,14330;Initial Catalog=PELDAREX_760000000;Integrated Security=False;Connect Timeout=40", false));
            sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            DatosUnidadIni.Connecting += new System.EventHandler(this.GetDatosUnidadIni_SqlCommand);
            DatosUnidadFin.Connecting += new System.EventHandler(this.GetDatosUnidadFin_SqlCommand);
            venUnidad.Connecting += new System.EventHandler(this.GetvenUnidad_SqlCommand);
            sp_conLibro_Honorarios.Connecting += new System.EventHandler(this.Getsp_conLibro_Honorarios_SqlCommand);
            periodos.Connecting += new System.EventHandler(this.Getperiodos_SqlCommand);
            meses.Connecting += new System.EventHandler(this.Getmeses_SqlCommand);
        }
        #endregion StiReport Designer generated code - do not modify
    }
}
