// The report's InitializeComponent, in the generator's form: settings, data sources, pages, bands, texts, events and totals.
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region StiReport Designer generated code - do not modify
        /// <summary>
        /// Report settings, data sources, variables and the components of Page1.
        /// </summary>
        private void InitializeComponent()
        {
            this.sp_conEstadoResultadoResumido = new sp_conEstadoResultadoResumidoDataSource();
            this.sp_Registro_Sel = new sp_Registro_SelDataSource();
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "mes", "mes", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "periodo", "periodo", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "unegocio", "unegocio", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RutEmpresa", "RutEmpresa", "", typeof(System.String), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "acumulado", "acumulado", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "identificadorEmp", "identificadorEmp", "", typeof(System.String), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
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
            Text21 = new Stimulsoft.Report.Components.StiText();
            Text21.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.8, 0.05, 4.6, 0.4);
            Text21.Name = "Text21";
            Text21.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text21__GetValue);
            Text21.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text21.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text21.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text21.Font = new System.Drawing.Font("Arial", 8F);
            Text21.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text21.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text21.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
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
            Text11 = new Stimulsoft.Report.Components.StiText();
            Text11.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.55, 6, 0.4);
            Text11.Name = "Text11";
            Text11.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text11__GetValue);
            Text11.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text11.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text11.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text11.Font = new System.Drawing.Font("Arial", 8F);
            Text11.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text11.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text11.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text13 = new Stimulsoft.Report.Components.StiText();
            Text13.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.55, 4.6, 0.4);
            Text13.Name = "Text13";
            Text13.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text13__GetValue);
            Text13.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text13.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text13.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text13.Font = new System.Drawing.Font("Arial", 8F);
            Text13.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text13.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text13.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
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
            Text58 = new Stimulsoft.Report.Components.StiText();
            Text58.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2, 1.05, 6, 0.4);
            Text58.Name = "Text58";
            Text58.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text58__GetValue);
            Text58.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text58.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text58.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text58.Font = new System.Drawing.Font("Arial", 8F);
            Text58.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text58.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text58.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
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
            HeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.1, 19, 0.5);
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
            GroupHeaderBand1 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.7, 19, 0.5);
            GroupHeaderBand1.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand1__GetValue);
            GroupHeaderBand1.Name = "GroupHeaderBand1";
            GroupHeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand1 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.3, 19, 0.5);
            DataBand1.BeforePrint += new System.EventHandler(this.DataBand1_Conditions);
            DataBand1.GetFilter += new Stimulsoft.Report.Events.StiFilterEventHandler(this.DataBand1__GetFilter);
            DataBand1.DataSourceName = "sp_conEstadoResultadoResumido";
            DataBand1.Name = "DataBand1";
            DataBand1.Sort = new string[] {
                    "ASC",
                    "codTipoTotal",
                    "ASC",
                    "cuentaER"};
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
            GroupFooterBand1 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.9, 19, 1);
            GroupFooterBand1.BeforePrint += new System.EventHandler(this.GroupFooterBand1_Conditions);
            GroupFooterBand1.Name = "GroupFooterBand1";
            GroupFooterBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupFooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text5 = new Stimulsoft.Report.Components.StiText();
            Text5.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text5.Name = "Text5";
            Text5.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text5__GetValue);
            Text5.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text5.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text5.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text5.Font = new System.Drawing.Font("Arial", 8F);
            Text5.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text5.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text5.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text7 = new Stimulsoft.Report.Components.StiText();
            Text7.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 3, 0.4);
            Text7.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text7.Name = "Text7";
            Text7.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text7__GetValue);
            Text7.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text7.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text7.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text7.Font = new System.Drawing.Font("Arial", 8F);
            Text7.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text7.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text7.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text7.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text7_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text15 = new Stimulsoft.Report.Components.StiText();
            Text15.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6, 0.05, 3, 0.4);
            Text15.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text15.Name = "Text15";
            Text15.BeforePrint += new System.EventHandler(this.Text15_Conditions);
            Text15.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text15__GetValue);
            Text15.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text15.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text15.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text15.Font = new System.Drawing.Font("Arial", 8F);
            Text15.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text15.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text15.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text15.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text15_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text88 = new Stimulsoft.Report.Components.StiText();
            Text88.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 4.6, 0.4);
            Text88.Name = "Text88";
            Text88.BeforePrint += new System.EventHandler(this.Text88_Conditions);
            Text88.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text88.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text88.Font = new System.Drawing.Font("Arial", 8F);
            Text88.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text88.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text88.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text70 = new Stimulsoft.Report.Components.StiText();
            Text70.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text70.Name = "Text70";
            Text70.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text70.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text70.Font = new System.Drawing.Font("Arial", 8F);
            Text70.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text70.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text70.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            FooterBand1 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 5, 19, 1);
            FooterBand1.BeforePrint += new System.EventHandler(this.FooterBand1_Conditions);
            FooterBand1.Name = "FooterBand1";
            FooterBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            FooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text97 = new Stimulsoft.Report.Components.StiText();
            Text97.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text97.Name = "Text97";
            Text97.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text97__GetValue);
            Text97.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text97.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text97.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text97.Font = new System.Drawing.Font("Arial", 8F);
            Text97.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text97.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text97.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text98 = new Stimulsoft.Report.Components.StiText();
            Text98.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 3, 0.4);
            Text98.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text98.Name = "Text98";
            Text98.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text98__GetValue);
            Text98.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text98.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text98.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text98.Font = new System.Drawing.Font("Arial", 8F);
            Text98.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text98.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text98.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text98.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text98_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text99 = new Stimulsoft.Report.Components.StiText();
            Text99.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6, 0.05, 3, 0.4);
            Text99.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text99.Name = "Text99";
            Text99.BeforePrint += new System.EventHandler(this.Text99_Conditions);
            Text99.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text99__GetValue);
            Text99.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text99.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text99.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text99.Font = new System.Drawing.Font("Arial", 8F);
            Text99.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text99.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text99.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text99.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text99_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text101 = new Stimulsoft.Report.Components.StiText();
            Text101.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 4.6, 0.4);
            Text101.Name = "Text101";
            Text101.BeforePrint += new System.EventHandler(this.Text101_Conditions);
            Text101.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text101.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text101.Font = new System.Drawing.Font("Arial", 8F);
            Text101.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text101.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text101.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text69 = new Stimulsoft.Report.Components.StiText();
            Text69.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text69.Name = "Text69";
            Text69.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text69.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text69.Font = new System.Drawing.Font("Arial", 8F);
            Text69.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text69.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text69.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand3 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.1, 19, 0.5);
            GroupHeaderBand3.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand3__GetValue);
            GroupHeaderBand3.Name = "GroupHeaderBand3";
            GroupHeaderBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand3 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19, 0.5);
            DataBand3.GetFilter += new Stimulsoft.Report.Events.StiFilterEventHandler(this.DataBand3__GetFilter);
            DataBand3.DataSourceName = "sp_conEstadoResultadoResumido";
            DataBand3.Name = "DataBand3";
            DataBand3.Sort = new string[] {
                    "ASC",
                    "codTipoTotal",
                    "ASC",
                    "cuentaER"};
            DataBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text33 = new Stimulsoft.Report.Components.StiText();
            Text33.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text33.Name = "Text33";
            Text33.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text33__GetValue);
            Text33.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text33.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text33.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text33.Font = new System.Drawing.Font("Arial", 8F);
            Text33.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text33.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text33.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text34 = new Stimulsoft.Report.Components.StiText();
            Text34.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 6, 0.4);
            Text34.Name = "Text34";
            Text34.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text34__GetValue);
            Text34.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text34.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text34.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text34.Font = new System.Drawing.Font("Arial", 8F);
            Text34.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text34.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text34.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text35 = new Stimulsoft.Report.Components.StiText();
            Text35.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 3, 0.4);
            Text35.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text35.Name = "Text35";
            Text35.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text35__GetValue);
            Text35.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text35.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text35.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text35.Font = new System.Drawing.Font("Arial", 8F);
            Text35.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text35.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text35.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text35.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text36 = new Stimulsoft.Report.Components.StiText();
            Text36.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.6, 0.05, 3, 0.4);
            Text36.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text36.Name = "Text36";
            Text36.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text36__GetValue);
            Text36.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text36.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text36.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text36.Font = new System.Drawing.Font("Arial", 8F);
            Text36.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text36.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text36.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text36.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupFooterBand3 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 7.3, 19, 1);
            GroupFooterBand3.Name = "GroupFooterBand3";
            GroupFooterBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupFooterBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text37 = new Stimulsoft.Report.Components.StiText();
            Text37.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text37.Name = "Text37";
            Text37.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text37__GetValue);
            Text37.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text37.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text37.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text37.Font = new System.Drawing.Font("Arial", 8F);
            Text37.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text37.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text37.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text38 = new Stimulsoft.Report.Components.StiText();
            Text38.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 3, 0.4);
            Text38.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text38.Name = "Text38";
            Text38.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text38__GetValue);
            Text38.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text38.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text38.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text38.Font = new System.Drawing.Font("Arial", 8F);
            Text38.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text38.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text38.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text38.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text38_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text39 = new Stimulsoft.Report.Components.StiText();
            Text39.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6, 0.05, 3, 0.4);
            Text39.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text39.Name = "Text39";
            Text39.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text39__GetValue);
            Text39.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text39.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text39.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text39.Font = new System.Drawing.Font("Arial", 8F);
            Text39.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text39.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text39.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text39.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text39_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text42 = new Stimulsoft.Report.Components.StiText();
            Text42.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 4.6, 0.4);
            Text42.Name = "Text42";
            Text42.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text42.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text42.Font = new System.Drawing.Font("Arial", 8F);
            Text42.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text42.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text42.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text43 = new Stimulsoft.Report.Components.StiText();
            Text43.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text43.Name = "Text43";
            Text43.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text43.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text43.Font = new System.Drawing.Font("Arial", 8F);
            Text43.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text43.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text43.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand2 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 8.4, 19, 0.5);
            GroupHeaderBand2.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand2__GetValue);
            GroupHeaderBand2.Name = "GroupHeaderBand2";
            GroupHeaderBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand2 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 9, 19, 0.5);
            DataBand2.GetFilter += new Stimulsoft.Report.Events.StiFilterEventHandler(this.DataBand2__GetFilter);
            DataBand2.DataSourceName = "sp_conEstadoResultadoResumido";
            DataBand2.Name = "DataBand2";
            DataBand2.Sort = new string[] {
                    "ASC",
                    "codTipoTotal",
                    "ASC",
                    "cuentaER"};
            DataBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text16 = new Stimulsoft.Report.Components.StiText();
            Text16.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text16.Name = "Text16";
            Text16.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text16__GetValue);
            Text16.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text16.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text16.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text16.Font = new System.Drawing.Font("Arial", 8F);
            Text16.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text16.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text16.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text17 = new Stimulsoft.Report.Components.StiText();
            Text17.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 6, 0.4);
            Text17.Name = "Text17";
            Text17.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text17__GetValue);
            Text17.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text17.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text17.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text17.Font = new System.Drawing.Font("Arial", 8F);
            Text17.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text17.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text17.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text18 = new Stimulsoft.Report.Components.StiText();
            Text18.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 3, 0.4);
            Text18.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text18.Name = "Text18";
            Text18.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text18__GetValue);
            Text18.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text18.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text18.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text18.Font = new System.Drawing.Font("Arial", 8F);
            Text18.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text18.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text18.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text18.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text19 = new Stimulsoft.Report.Components.StiText();
            Text19.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.6, 0.05, 3, 0.4);
            Text19.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text19.Name = "Text19";
            Text19.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text19__GetValue);
            Text19.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text19.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text19.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text19.Font = new System.Drawing.Font("Arial", 8F);
            Text19.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text19.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text19.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text19.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupFooterBand2 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 9.6, 19, 1);
            GroupFooterBand2.Name = "GroupFooterBand2";
            GroupFooterBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupFooterBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text26 = new Stimulsoft.Report.Components.StiText();
            Text26.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text26.Name = "Text26";
            Text26.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text26__GetValue);
            Text26.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text26.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text26.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text26.Font = new System.Drawing.Font("Arial", 8F);
            Text26.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text26.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text26.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text28 = new Stimulsoft.Report.Components.StiText();
            Text28.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 3, 0.4);
            Text28.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text28.Name = "Text28";
            Text28.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text28__GetValue);
            Text28.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text28.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text28.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text28.Font = new System.Drawing.Font("Arial", 8F);
            Text28.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text28.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text28.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text28.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text28_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text29 = new Stimulsoft.Report.Components.StiText();
            Text29.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6, 0.05, 3, 0.4);
            Text29.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text29.Name = "Text29";
            Text29.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text29__GetValue);
            Text29.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text29.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text29.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text29.Font = new System.Drawing.Font("Arial", 8F);
            Text29.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text29.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text29.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text29.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text29_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text30 = new Stimulsoft.Report.Components.StiText();
            Text30.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 4.6, 0.4);
            Text30.Name = "Text30";
            Text30.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text30.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text30.Font = new System.Drawing.Font("Arial", 8F);
            Text30.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text30.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text30.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text31 = new Stimulsoft.Report.Components.StiText();
            Text31.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text31.Name = "Text31";
            Text31.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text31.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text31.Font = new System.Drawing.Font("Arial", 8F);
            Text31.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text31.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text31.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            FooterBand2 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 10.7, 19, 1);
            FooterBand2.Name = "FooterBand2";
            FooterBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            FooterBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text122 = new Stimulsoft.Report.Components.StiText();
            Text122.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text122.Name = "Text122";
            Text122.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text122__GetValue);
            Text122.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text122.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text122.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text122.Font = new System.Drawing.Font("Arial", 8F);
            Text122.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text122.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text122.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text123 = new Stimulsoft.Report.Components.StiText();
            Text123.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 3, 0.4);
            Text123.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text123.Name = "Text123";
            Text123.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text123__GetValue);
            Text123.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text123.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text123.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text123.Font = new System.Drawing.Font("Arial", 8F);
            Text123.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text123.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text123.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text123.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text123_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text123_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text124 = new Stimulsoft.Report.Components.StiText();
            Text124.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6, 0.05, 3, 0.4);
            Text124.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text124.Name = "Text124";
            Text124.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text124__GetValue);
            Text124.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text124.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text124.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text124.Font = new System.Drawing.Font("Arial", 8F);
            Text124.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text124.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text124.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text124.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text124_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text124_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text126 = new Stimulsoft.Report.Components.StiText();
            Text126.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 4.6, 0.4);
            Text126.Name = "Text126";
            Text126.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text126.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text126.Font = new System.Drawing.Font("Arial", 8F);
            Text126.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text126.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text126.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text40 = new Stimulsoft.Report.Components.StiText();
            Text40.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text40.Name = "Text40";
            Text40.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text40.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text40.Font = new System.Drawing.Font("Arial", 8F);
            Text40.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text40.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text40.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            FooterBand3 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 11.8, 19, 1);
            FooterBand3.Name = "FooterBand3";
            FooterBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            FooterBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text102 = new Stimulsoft.Report.Components.StiText();
            Text102.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text102.Name = "Text102";
            Text102.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text102__GetValue);
            Text102.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text102.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text102.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text102.Font = new System.Drawing.Font("Arial", 8F);
            Text102.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text102.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text102.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text103 = new Stimulsoft.Report.Components.StiText();
            Text103.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 3, 0.4);
            Text103.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text103.Name = "Text103";
            Text103.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text103__GetValue);
            Text103.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text103.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text103.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text103.Font = new System.Drawing.Font("Arial", 8F);
            Text103.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text103.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text103.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text103.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text103_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text103_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text103_Sum3 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text104 = new Stimulsoft.Report.Components.StiText();
            Text104.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6, 0.05, 3, 0.4);
            Text104.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text104.Name = "Text104";
            Text104.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text104__GetValue);
            Text104.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text104.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text104.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text104.Font = new System.Drawing.Font("Arial", 8F);
            Text104.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text104.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text104.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text104.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text104_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text104_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text104_Sum3 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text106 = new Stimulsoft.Report.Components.StiText();
            Text106.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 4.6, 0.4);
            Text106.Name = "Text106";
            Text106.BeforePrint += new System.EventHandler(this.Text106_Conditions);
            Text106.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text106.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text106.Font = new System.Drawing.Font("Arial", 8F);
            Text106.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text106.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text106.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text32 = new Stimulsoft.Report.Components.StiText();
            Text32.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text32.Name = "Text32";
            Text32.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text32.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text32.Font = new System.Drawing.Font("Arial", 8F);
            Text32.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text32.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text32.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand4 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 12.9, 19, 0.5);
            GroupHeaderBand4.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand4__GetValue);
            GroupHeaderBand4.Name = "GroupHeaderBand4";
            GroupHeaderBand4.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand4 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 13.5, 19, 0.5);
            DataBand4.BeforePrint += new System.EventHandler(this.DataBand4_Conditions);
            DataBand4.GetFilter += new Stimulsoft.Report.Events.StiFilterEventHandler(this.DataBand4__GetFilter);
            DataBand4.DataSourceName = "sp_conEstadoResultadoResumido";
            DataBand4.Name = "DataBand4";
            DataBand4.Sort = new string[] {
                    "ASC",
                    "codTipoTotal",
                    "ASC",
                    "cuentaER"};
            DataBand4.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text44 = new Stimulsoft.Report.Components.StiText();
            Text44.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 4.6, 0.4);
            Text44.Name = "Text44";
            Text44.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text44__GetValue);
            Text44.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text44.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text44.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text44.Font = new System.Drawing.Font("Arial", 8F);
            Text44.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text44.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text44.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text45 = new Stimulsoft.Report.Components.StiText();
            Text45.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.6, 0.05, 6, 0.4);
            Text45.Name = "Text45";
            Text45.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text45__GetValue);
            Text45.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text45.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text45.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text45.Font = new System.Drawing.Font("Arial", 8F);
            Text45.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text45.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text45.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text46 = new Stimulsoft.Report.Components.StiText();
            Text46.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 3, 0.4);
            Text46.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text46.Name = "Text46";
            Text46.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text46__GetValue);
            Text46.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text46.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text46.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text46.Font = new System.Drawing.Font("Arial", 8F);
            Text46.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text46.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text46.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text46.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text47 = new Stimulsoft.Report.Components.StiText();
            Text47.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.6, 0.05, 3, 0.4);
            Text47.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text47.Name = "Text47";
            Text47.BeforePrint += new System.EventHandler(this.Text47_Conditions);
            Text47.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text47__GetValue);
            Text47.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text47.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text47.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text47.Font = new System.Drawing.Font("Arial", 8F);
            Text47.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text47.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text47.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text47.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            FooterBand4 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 14.1, 19, 1);
            FooterBand4.BeforePrint += new System.EventHandler(this.FooterBand4_Conditions);
            FooterBand4.Name = "FooterBand4";
            FooterBand4.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            FooterBand4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text54 = new Stimulsoft.Report.Components.StiText();
            Text54.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 3, 0.4);
            Text54.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text54.Name = "Text54";
            Text54.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text54__GetValue);
            Text54.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text54.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text54.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text54.Font = new System.Drawing.Font("Arial", 8F);
            Text54.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text54.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text54.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text54.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text54_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text54_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text54_Sum3 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text54_Sum4 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text55 = new Stimulsoft.Report.Components.StiText();
            Text55.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3, 0.05, 3, 0.4);
            Text55.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text55.Name = "Text55";
            Text55.BeforePrint += new System.EventHandler(this.Text55_Conditions);
            Text55.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text55__GetValue);
            Text55.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text55.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text55.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text55.Font = new System.Drawing.Font("Arial", 8F);
            Text55.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text55.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text55.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text55.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text55_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text55_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text55_Sum3 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text55_Sum4 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            Text56 = new Stimulsoft.Report.Components.StiText();
            Text56.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0.05, 4.6, 0.4);
            Text56.Name = "Text56";
            Text56.BeforePrint += new System.EventHandler(this.Text56_Conditions);
            Text56.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text56.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text56.Font = new System.Drawing.Font("Arial", 8F);
            Text56.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text56.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text56.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text57 = new Stimulsoft.Report.Components.StiText();
            Text57.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.6, 0.05, 4.6, 0.4);
            Text57.Name = "Text57";
            Text57.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text57.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text57.Font = new System.Drawing.Font("Arial", 8F);
            Text57.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text57.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text57.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text48 = new Stimulsoft.Report.Components.StiText();
            Text48.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.55, 4.6, 0.4);
            Text48.Name = "Text48";
            Text48.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text48__GetValue);
            Text48.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text48.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text48.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text48.Font = new System.Drawing.Font("Arial", 8F);
            Text48.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text48.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text48.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.InitializeComponent2();
        }

        /// <summary>
        /// Places, events, totals, pages and data sources.
        /// </summary>
        private void InitializeComponent2()
        {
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
            Text21.Page = Page1;
            Text21.Parent = PageHeaderBand1;
            Text6.Page = Page1;
            Text6.Parent = PageHeaderBand1;
            Text11.Page = Page1;
            Text11.Parent = PageHeaderBand1;
            Text13.Page = Page1;
            Text13.Parent = PageHeaderBand1;
            Text49.Page = Page1;
            Text49.Parent = PageHeaderBand1;
            Text50.Page = Page1;
            Text50.Parent = PageHeaderBand1;
            Text58.Page = Page1;
            Text58.Parent = PageHeaderBand1;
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
            GroupFooterBand1.Page = Page1;
            GroupFooterBand1.Parent = Page1;
            Text5.Page = Page1;
            Text5.Parent = GroupFooterBand1;
            Text7.Page = Page1;
            Text7.Parent = GroupFooterBand1;
            Text15.Page = Page1;
            Text15.Parent = GroupFooterBand1;
            Text88.Page = Page1;
            Text88.Parent = GroupFooterBand1;
            Text70.Page = Page1;
            Text70.Parent = GroupFooterBand1;
            FooterBand1.Page = Page1;
            FooterBand1.Parent = Page1;
            Text97.Page = Page1;
            Text97.Parent = FooterBand1;
            Text98.Page = Page1;
            Text98.Parent = FooterBand1;
            Text99.Page = Page1;
            Text99.Parent = FooterBand1;
            Text101.Page = Page1;
            Text101.Parent = FooterBand1;
            Text69.Page = Page1;
            Text69.Parent = FooterBand1;
            GroupHeaderBand3.Page = Page1;
            GroupHeaderBand3.Parent = Page1;
            DataBand3.Page = Page1;
            DataBand3.Parent = Page1;
            Text33.Page = Page1;
            Text33.Parent = DataBand3;
            Text34.Page = Page1;
            Text34.Parent = DataBand3;
            Text35.Page = Page1;
            Text35.Parent = DataBand3;
            Text36.Page = Page1;
            Text36.Parent = DataBand3;
            GroupFooterBand3.Page = Page1;
            GroupFooterBand3.Parent = Page1;
            Text37.Page = Page1;
            Text37.Parent = GroupFooterBand3;
            Text38.Page = Page1;
            Text38.Parent = GroupFooterBand3;
            Text39.Page = Page1;
            Text39.Parent = GroupFooterBand3;
            Text42.Page = Page1;
            Text42.Parent = GroupFooterBand3;
            Text43.Page = Page1;
            Text43.Parent = GroupFooterBand3;
            GroupHeaderBand2.Page = Page1;
            GroupHeaderBand2.Parent = Page1;
            DataBand2.Page = Page1;
            DataBand2.Parent = Page1;
            Text16.Page = Page1;
            Text16.Parent = DataBand2;
            Text17.Page = Page1;
            Text17.Parent = DataBand2;
            Text18.Page = Page1;
            Text18.Parent = DataBand2;
            Text19.Page = Page1;
            Text19.Parent = DataBand2;
            GroupFooterBand2.Page = Page1;
            GroupFooterBand2.Parent = Page1;
            Text26.Page = Page1;
            Text26.Parent = GroupFooterBand2;
            Text28.Page = Page1;
            Text28.Parent = GroupFooterBand2;
            Text29.Page = Page1;
            Text29.Parent = GroupFooterBand2;
            Text30.Page = Page1;
            Text30.Parent = GroupFooterBand2;
            Text31.Page = Page1;
            Text31.Parent = GroupFooterBand2;
            FooterBand2.Page = Page1;
            FooterBand2.Parent = Page1;
            Text122.Page = Page1;
            Text122.Parent = FooterBand2;
            Text123.Page = Page1;
            Text123.Parent = FooterBand2;
            Text124.Page = Page1;
            Text124.Parent = FooterBand2;
            Text126.Page = Page1;
            Text126.Parent = FooterBand2;
            Text40.Page = Page1;
            Text40.Parent = FooterBand2;
            FooterBand3.Page = Page1;
            FooterBand3.Parent = Page1;
            Text102.Page = Page1;
            Text102.Parent = FooterBand3;
            Text103.Page = Page1;
            Text103.Parent = FooterBand3;
            Text104.Page = Page1;
            Text104.Parent = FooterBand3;
            Text106.Page = Page1;
            Text106.Parent = FooterBand3;
            Text32.Page = Page1;
            Text32.Parent = FooterBand3;
            GroupHeaderBand4.Page = Page1;
            GroupHeaderBand4.Parent = Page1;
            DataBand4.Page = Page1;
            DataBand4.Parent = Page1;
            Text44.Page = Page1;
            Text44.Parent = DataBand4;
            Text45.Page = Page1;
            Text45.Parent = DataBand4;
            Text46.Page = Page1;
            Text46.Parent = DataBand4;
            Text47.Page = Page1;
            Text47.Parent = DataBand4;
            FooterBand4.Page = Page1;
            FooterBand4.Parent = Page1;
            Text54.Page = Page1;
            Text54.Parent = FooterBand4;
            Text55.Page = Page1;
            Text55.Parent = FooterBand4;
            Text56.Page = Page1;
            Text56.Parent = FooterBand4;
            Text57.Page = Page1;
            Text57.Parent = FooterBand4;
            Text48.Page = Page1;
            Text48.Parent = FooterBand4;
            #region ComponentEvents
            this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            this.GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
            this.DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
            this.DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
            this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            this.GroupHeaderBand3.BeginRender += new System.EventHandler(this.GroupHeaderBand3__BeginRender);
            this.GroupHeaderBand3.EndRender += new System.EventHandler(this.GroupHeaderBand3__EndRender);
            this.GroupHeaderBand3.Rendering += new System.EventHandler(this.GroupHeaderBand3__Rendering);
            this.DataBand3.BeginRender += new System.EventHandler(this.DataBand3__BeginRender);
            this.DataBand3.EndRender += new System.EventHandler(this.DataBand3__EndRender);
            this.DataBand3.Rendering += new System.EventHandler(this.DataBand3__Rendering);
            this.GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
            this.GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
            this.GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
            this.DataBand2.BeginRender += new System.EventHandler(this.DataBand2__BeginRender);
            this.DataBand2.EndRender += new System.EventHandler(this.DataBand2__EndRender);
            this.DataBand2.Rendering += new System.EventHandler(this.DataBand2__Rendering);
            this.DataBand4.BeginRender += new System.EventHandler(this.DataBand4__BeginRender);
            this.DataBand4.EndRender += new System.EventHandler(this.DataBand4__EndRender);
            this.DataBand4.Rendering += new System.EventHandler(this.DataBand4__Rendering);
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            #endregion ComponentEvents

            #region Aggregate
            this.AggregateFunctions = new object[] {
                    Text7_Sum,
                    Text15_Sum,
                    Text98_Sum,
                    Text99_Sum,
                    Text38_Sum,
                    Text39_Sum,
                    Text28_Sum,
                    Text29_Sum,
                    Text123_Sum1,
                    Text123_Sum2,
                    Text124_Sum1,
                    Text124_Sum2,
                    Text103_Sum1,
                    Text103_Sum2,
                    Text103_Sum3,
                    Text104_Sum1,
                    Text104_Sum2,
                    Text104_Sum3,
                    Text54_Sum1,
                    Text54_Sum2,
                    Text54_Sum3,
                    Text54_Sum4,
                    Text55_Sum1,
                    Text55_Sum2,
                    Text55_Sum3,
                    Text55_Sum4};
            #endregion Aggregate

            #region AddContainers
            PageHeaderBand1.Components.Clear();
            PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text73,
                    this.Text1,
                    this.Text20,
                    this.Text21,
                    this.Text6,
                    this.Text11,
                    this.Text13,
                    this.Text49,
                    this.Text50,
                    this.Text58,
                    this.Text119});
            HeaderBand1.Components.Clear();
            HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text2,
                    this.Text3,
                    this.Text4});
            DataBand1.Components.Clear();
            DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text8,
                    this.Text9,
                    this.Text10,
                    this.Text12});
            GroupFooterBand1.Components.Clear();
            GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text5,
                    this.Text7,
                    this.Text15,
                    this.Text88,
                    this.Text70});
            FooterBand1.Components.Clear();
            FooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text97,
                    this.Text98,
                    this.Text99,
                    this.Text101,
                    this.Text69});
            DataBand3.Components.Clear();
            DataBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text33,
                    this.Text34,
                    this.Text35,
                    this.Text36});
            GroupFooterBand3.Components.Clear();
            GroupFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text37,
                    this.Text38,
                    this.Text39,
                    this.Text42,
                    this.Text43});
            DataBand2.Components.Clear();
            DataBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text16,
                    this.Text17,
                    this.Text18,
                    this.Text19});
            GroupFooterBand2.Components.Clear();
            GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text26,
                    this.Text28,
                    this.Text29,
                    this.Text30,
                    this.Text31});
            FooterBand2.Components.Clear();
            FooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text122,
                    this.Text123,
                    this.Text124,
                    this.Text126,
                    this.Text40});
            FooterBand3.Components.Clear();
            FooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text102,
                    this.Text103,
                    this.Text104,
                    this.Text106,
                    this.Text32});
            DataBand4.Components.Clear();
            DataBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text44,
                    this.Text45,
                    this.Text46,
                    this.Text47});
            FooterBand4.Components.Clear();
            FooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text54,
                    this.Text55,
                    this.Text56,
                    this.Text57,
                    this.Text48});
            Page1.Components.Clear();
            Page1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.PageHeaderBand1,
                    this.HeaderBand1,
                    this.GroupHeaderBand1,
                    this.DataBand1,
                    this.GroupFooterBand1,
                    this.FooterBand1,
                    this.GroupHeaderBand3,
                    this.DataBand3,
                    this.GroupFooterBand3,
                    this.GroupHeaderBand2,
                    this.DataBand2,
                    this.GroupFooterBand2,
                    this.FooterBand2,
                    this.FooterBand3,
                    this.GroupHeaderBand4,
                    this.DataBand4,
                    this.FooterBand4});
            #endregion AddContainers

            #region ChangeCollections
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                    Page1});
            #endregion ChangeCollections

            #region DataSource
            this.sp_conEstadoResultadoResumido.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("EERR", "EERR", "EERR", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcionEERR", "descripcionEERR", "descripcionEERR", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoMes", "saldoMes", "saldoMes", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoAcumulado", "saldoAcumulado", "saldoAcumulado", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("cuentaER", "cuentaER", "cuentaER", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcionER", "descripcionER", "descripcionER", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codTipoTotal", "codTipoTotal", "codTipoTotal", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descTipoTotal", "descTipoTotal", "descTipoTotal", typeof(string))});
            this.sp_conEstadoResultadoResumido.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@mes", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@periodo", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("unegocio", 8, 0)});
            this.DataSources.Add(this.sp_conEstadoResultadoResumido);
            this.sp_conEstadoResultadoResumido.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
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
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("Conexión", "Conexión", "Data Source=127.0.0.1,14330;Initial Catalog=PELDAREX_760000000", false));
            this.sp_conEstadoResultadoResumido.Connecting += new System.EventHandler(this.Getsp_conEstadoResultadoResumido_SqlCommand);
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            #endregion DataSource
        }

        #endregion StiReport Designer generated code - do not modify
    }
}
