// Creation of the report's pages, bands, texts and data sources (the Stimulsoft generator's InitializeComponent), with the handlers of Report.cs, Report.PorCuenta.cs, Report.Rendering.cs, Report.Eventos.cs and Report.DataSources.cs
// wired: the page by RUT (Condicion 2) and the page by account (Condicion 3) of the same aged documents.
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
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "CTAINI", "CTAINI", "", typeof(System.String), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "CTAFIN", "CTAFIN", "", typeof(System.String), "99999999", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RUTINI", "RUTINI", "", typeof(System.String), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RUTFIN", "RUTFIN", "", typeof(System.String), "999999999", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RutEmpresa", "RutEmpresa", "", typeof(System.String), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Condicion", "Condicion", "", typeof(System.Int32), "2", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "identificadorEmp", "identificadorEmp", "", typeof(System.String), "Rut", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "T1", "T1", "", typeof(System.Int32), "30", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "T2", "T2", "", typeof(System.Int32), "30", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "T3", "T3", "", typeof(System.Int32), "30", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "T4", "T4", "", typeof(System.Int32), "30", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "T5", "T5", "", typeof(System.Int32), "30", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.NeedsCompiling = false;
            this.FECINI = this.Today;
            this.CTAINI = "0";
            this.CTAFIN = "99999999";
            this.RUTINI = "0";
            this.RUTFIN = "999999999";
            this.RutEmpresa = "";
            this.Condicion = 2;
            this.identificadorEmp = "Rut";
            this.T1 = 30;
            this.T2 = 30;
            this.T3 = 30;
            this.T4 = 30;
            this.T5 = 30;
            this.EngineVersion = Stimulsoft.Report.Engine.StiEngineVersion.EngineV2;
            this.ReportAlias = "Report";
            this.ReportName = "Report";
            this.ReportUnit = Stimulsoft.Report.StiReportUnitType.Centimeters;
            this.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.CSharp;
            this.Text80_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text67_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text102_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text103_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text104_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text109_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text110_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text111_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text112_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text137_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text160_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text114_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text115_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text116_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text117_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text118_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text119_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text120_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text138_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text122_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text123_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text124_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text125_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text126_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text127_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text128_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text142_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text166_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text167_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text168_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text169_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text170_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text171_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text172_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text196_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text176_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text177_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text178_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text179_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text180_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text181_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text182_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text197_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text184_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text185_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text186_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text187_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text188_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text189_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text190_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text198_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text74 = new Stimulsoft.Report.Components.StiText();
            this.Text74.Name = "Text74";
            Por_Rut = new Stimulsoft.Report.Components.StiPage();
            Por_Rut.Name = "Por_Rut";
            Por_Rut.PageHeight = 21.59;
            Por_Rut.PageWidth = 27.94;
            Por_Rut.Orientation = Stimulsoft.Report.Components.StiPageOrientation.Landscape;
            Por_Rut.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            Por_Rut.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
            Por_Rut.BeforePrint += new System.EventHandler(this.Por_Rut_Conditions);
            Por_Rut.Report = this;
            PageHeaderBand1 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            PageHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 25.94, 1.45);
            PageHeaderBand1.Name = "PageHeaderBand1";
            Text1 = new Stimulsoft.Report.Components.StiText();
            Text1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 12, 0.45);
            Text1.Name = "Text1";
            Text1.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text1__GetValue);
            Text1.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text1.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text1.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text2 = new Stimulsoft.Report.Components.StiText();
            Text2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12, 0, 10, 0.4);
            Text2.Name = "Text2";
            Text2.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text2__GetValue);
            Text2.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text2.Font = new System.Drawing.Font("Arial", 7F);
            Text2.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text3 = new Stimulsoft.Report.Components.StiText();
            Text3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22, 0, 3.94, 0.4);
            Text3.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text3.Name = "Text3";
            Text3.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text3__GetValue);
            Text3.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text3.Font = new System.Drawing.Font("Arial", 7F);
            Text3.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text4 = new Stimulsoft.Report.Components.StiText();
            Text4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.5, 6, 0.4);
            Text4.Name = "Text4";
            Text4.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text4__GetValue);
            Text4.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text4.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text4.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text12 = new Stimulsoft.Report.Components.StiText();
            Text12.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22, 0.5, 3.94, 0.4);
            Text12.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text12.Name = "Text12";
            Text12.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text12__GetValue);
            Text12.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text12.Font = new System.Drawing.Font("Arial", 7F);
            Text12.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text5 = new Stimulsoft.Report.Components.StiText();
            Text5.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.95, 2.5, 0.4);
            Text5.Name = "Text5";
            Text5.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text5__GetValue);
            Text5.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text5.Font = new System.Drawing.Font("Arial", 7F);
            Text5.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text7 = new Stimulsoft.Report.Components.StiText();
            Text7.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(2.5, 0.95, 3, 0.4);
            Text7.Name = "Text7";
            Text7.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text7__GetValue);
            Text7.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text7.Font = new System.Drawing.Font("Arial", 7F);
            Text7.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text6 = new Stimulsoft.Report.Components.StiText();
            Text6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0.95, 2, 0.4);
            Text6.Name = "Text6";
            Text6.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text6__GetValue);
            Text6.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text6.Font = new System.Drawing.Font("Arial", 7F);
            Text6.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text8 = new Stimulsoft.Report.Components.StiText();
            Text8.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(8, 0.95, 6, 0.4);
            Text8.Name = "Text8";
            Text8.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text8__GetValue);
            Text8.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text8.Font = new System.Drawing.Font("Arial", 7F);
            Text8.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text9 = new Stimulsoft.Report.Components.StiText();
            Text9.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14, 0.95, 1.5, 0.4);
            Text9.Name = "Text9";
            Text9.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text9__GetValue);
            Text9.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text9.Font = new System.Drawing.Font("Arial", 7F);
            Text9.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text191 = new Stimulsoft.Report.Components.StiText();
            Text191.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.5, 0.95, 6, 0.4);
            Text191.Name = "Text191";
            Text191.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text191__GetValue);
            Text191.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text191.Font = new System.Drawing.Font("Arial", 7F);
            Text191.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            PageHeaderBand1.Page = Por_Rut;
            PageHeaderBand1.Parent = Por_Rut;
            Text1.Page = Por_Rut;
            Text1.Parent = PageHeaderBand1;
            Text2.Page = Por_Rut;
            Text2.Parent = PageHeaderBand1;
            Text3.Page = Por_Rut;
            Text3.Parent = PageHeaderBand1;
            Text4.Page = Por_Rut;
            Text4.Parent = PageHeaderBand1;
            Text12.Page = Por_Rut;
            Text12.Parent = PageHeaderBand1;
            Text5.Page = Por_Rut;
            Text5.Parent = PageHeaderBand1;
            Text7.Page = Por_Rut;
            Text7.Parent = PageHeaderBand1;
            Text6.Page = Por_Rut;
            Text6.Parent = PageHeaderBand1;
            Text8.Page = Por_Rut;
            Text8.Parent = PageHeaderBand1;
            Text9.Page = Por_Rut;
            Text9.Parent = PageHeaderBand1;
            Text191.Page = Por_Rut;
            Text191.Parent = PageHeaderBand1;
            PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text1,
                    Text2,
                    Text3,
                    Text4,
                    Text12,
                    Text5,
                    Text7,
                    Text6,
                    Text8,
                    Text9,
                    Text191});
            HeaderBand1 = new Stimulsoft.Report.Components.StiHeaderBand();
            HeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.55, 25.94, 0.9);
            HeaderBand1.Name = "HeaderBand1";
            Text42 = new Stimulsoft.Report.Components.StiText();
            Text42.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 9, 0.85);
            Text42.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text42.Name = "Text42";
            Text42.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text42__GetValue);
            Text42.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text42.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text42.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text42.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text50 = new Stimulsoft.Report.Components.StiText();
            Text50.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9, 0, 2.2, 0.85);
            Text50.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text50.Name = "Text50";
            Text50.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text50__GetValue);
            Text50.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text50.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text50.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text50.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text44 = new Stimulsoft.Report.Components.StiText();
            Text44.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0, 2.2, 0.85);
            Text44.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text44.Name = "Text44";
            Text44.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text44__GetValue);
            Text44.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text44.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text44.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text44.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text51 = new Stimulsoft.Report.Components.StiText();
            Text51.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.4, 0, 2.09, 0.85);
            Text51.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text51.Name = "Text51";
            Text51.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text51__GetValue);
            Text51.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text51.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text51.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text51.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text57 = new Stimulsoft.Report.Components.StiText();
            Text57.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.49, 0, 2.09, 0.85);
            Text57.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text57.Name = "Text57";
            Text57.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text57__GetValue);
            Text57.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text57.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text57.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text57.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text58 = new Stimulsoft.Report.Components.StiText();
            Text58.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.58, 0, 2.09, 0.85);
            Text58.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text58.Name = "Text58";
            Text58.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text58__GetValue);
            Text58.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text58.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text58.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text58.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text59 = new Stimulsoft.Report.Components.StiText();
            Text59.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.67, 0, 2.09, 0.85);
            Text59.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text59.Name = "Text59";
            Text59.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text59__GetValue);
            Text59.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text59.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text59.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text59.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text63 = new Stimulsoft.Report.Components.StiText();
            Text63.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.76, 0, 2.09, 0.85);
            Text63.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text63.Name = "Text63";
            Text63.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text63__GetValue);
            Text63.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text63.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text63.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text63.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text45 = new Stimulsoft.Report.Components.StiText();
            Text45.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.85, 0, 2.09, 0.85);
            Text45.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text45.Name = "Text45";
            Text45.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text45__GetValue);
            Text45.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text45.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text45.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text45.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            HeaderBand1.Page = Por_Rut;
            HeaderBand1.Parent = Por_Rut;
            Text42.Page = Por_Rut;
            Text42.Parent = HeaderBand1;
            Text50.Page = Por_Rut;
            Text50.Parent = HeaderBand1;
            Text44.Page = Por_Rut;
            Text44.Parent = HeaderBand1;
            Text51.Page = Por_Rut;
            Text51.Parent = HeaderBand1;
            Text57.Page = Por_Rut;
            Text57.Parent = HeaderBand1;
            Text58.Page = Por_Rut;
            Text58.Parent = HeaderBand1;
            Text59.Page = Por_Rut;
            Text59.Parent = HeaderBand1;
            Text63.Page = Por_Rut;
            Text63.Parent = HeaderBand1;
            Text45.Page = Por_Rut;
            Text45.Parent = HeaderBand1;
            HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text42,
                    Text50,
                    Text44,
                    Text51,
                    Text57,
                    Text58,
                    Text59,
                    Text63,
                    Text45});
            GroupHeaderBand3 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.55, 25.94, 0.5);
            GroupHeaderBand3.Name = "GroupHeaderBand3";
            GroupHeaderBand3.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand3__GetValue);
            GroupHeaderBand3.Rendering += new System.EventHandler(this.GroupHeaderBand3__Rendering);
            GroupHeaderBand3.BeginRender += new System.EventHandler(this.GroupHeaderBand3__BeginRender);
            GroupHeaderBand3.EndRender += new System.EventHandler(this.GroupHeaderBand3__EndRender);
            Text13 = new Stimulsoft.Report.Components.StiText();
            Text13.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 1.5, 0.4);
            Text13.Name = "Text13";
            Text13.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text13__GetValue);
            Text13.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text13.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text13.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text14 = new Stimulsoft.Report.Components.StiText();
            Text14.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.5, 0.05, 12, 0.4);
            Text14.Name = "Text14";
            Text14.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text14__GetValue);
            Text14.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text14.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text14.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            GroupHeaderBand3.Page = Por_Rut;
            GroupHeaderBand3.Parent = Por_Rut;
            Text13.Page = Por_Rut;
            Text13.Parent = GroupHeaderBand3;
            Text14.Page = Por_Rut;
            Text14.Parent = GroupHeaderBand3;
            GroupHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text13,
                    Text14});
            GroupHeaderBand4 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.15, 25.94, 0.5);
            GroupHeaderBand4.Name = "GroupHeaderBand4";
            GroupHeaderBand4.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand4__GetValue);
            GroupHeaderBand4.BeforePrint += new System.EventHandler(this.GroupHeaderBand4_Conditions);
            GroupHeaderBand4.Rendering += new System.EventHandler(this.GroupHeaderBand4__Rendering);
            GroupHeaderBand4.BeginRender += new System.EventHandler(this.GroupHeaderBand4__BeginRender);
            GroupHeaderBand4.EndRender += new System.EventHandler(this.GroupHeaderBand4__EndRender);
            Text16 = new Stimulsoft.Report.Components.StiText();
            Text16.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.3, 0.05, 1.2, 0.4);
            Text16.Name = "Text16";
            Text16.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text16__GetValue);
            Text16.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text16.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text16.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text29 = new Stimulsoft.Report.Components.StiText();
            Text29.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.5, 0.05, 2.2, 0.4);
            Text29.Name = "Text29";
            Text29.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text29__GetValue);
            Text29.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text29.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text29.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text38 = new Stimulsoft.Report.Components.StiText();
            Text38.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.7, 0.05, 5.3, 0.4);
            Text38.Name = "Text38";
            Text38.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text38__GetValue);
            Text38.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text38.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text38.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text80 = new Stimulsoft.Report.Components.StiText();
            Text80.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9, 0.05, 2.2, 0.4);
            Text80.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text80.Name = "Text80";
            Text80.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text80__GetValue);
            Text80.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text80.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text80.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text67 = new Stimulsoft.Report.Components.StiText();
            Text67.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.05, 2.2, 0.4);
            Text67.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text67.Name = "Text67";
            Text67.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text67__GetValue);
            Text67.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text67.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text67.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            GroupHeaderBand4.Page = Por_Rut;
            GroupHeaderBand4.Parent = Por_Rut;
            Text16.Page = Por_Rut;
            Text16.Parent = GroupHeaderBand4;
            Text29.Page = Por_Rut;
            Text29.Parent = GroupHeaderBand4;
            Text38.Page = Por_Rut;
            Text38.Parent = GroupHeaderBand4;
            Text80.Page = Por_Rut;
            Text80.Parent = GroupHeaderBand4;
            Text67.Page = Por_Rut;
            Text67.Parent = GroupHeaderBand4;
            GroupHeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text16,
                    Text29,
                    Text38,
                    Text80,
                    Text67});
            DataBand1 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.75, 25.94, 0.45);
            DataBand1.Name = "DataBand1";
            DataBand1.DataSourceName = "sp_conAnalisisCtaCte";
            DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
            DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
            Text65 = new Stimulsoft.Report.Components.StiText();
            Text65.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.3, 0.05, 1.6, 0.4);
            Text65.Name = "Text65";
            Text65.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text65__GetValue);
            Text65.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text65.Font = new System.Drawing.Font("Arial", 7F);
            Text65.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text66 = new Stimulsoft.Report.Components.StiText();
            Text66.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.9, 0.05, 1.4, 0.4);
            Text66.Name = "Text66";
            Text66.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text66__GetValue);
            Text66.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text66.Font = new System.Drawing.Font("Arial", 7F);
            Text66.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text69 = new Stimulsoft.Report.Components.StiText();
            Text69.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.3, 0.05, 1, 0.4);
            Text69.Name = "Text69";
            Text69.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text69__GetValue);
            Text69.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text69.Font = new System.Drawing.Font("Arial", 7F);
            Text69.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text77 = new Stimulsoft.Report.Components.StiText();
            Text77.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.3, 0.05, 4.7, 0.4);
            Text77.Name = "Text77";
            Text77.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text77__GetValue);
            Text77.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text77.Font = new System.Drawing.Font("Arial", 7F);
            Text77.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text192 = new Stimulsoft.Report.Components.StiText();
            Text192.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.05, 2.2, 0.4);
            Text192.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text192.Name = "Text192";
            Text192.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text195__GetValue);
            Text192.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text192.Font = new System.Drawing.Font("Arial", 7F);
            Text192.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text84 = new Stimulsoft.Report.Components.StiText();
            Text84.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.4, 0.05, 2.09, 0.4);
            Text84.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text84.Name = "Text84";
            Text84.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text84__GetValue);
            Text84.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text84.Font = new System.Drawing.Font("Arial", 7F);
            Text84.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text85 = new Stimulsoft.Report.Components.StiText();
            Text85.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.49, 0.05, 2.09, 0.4);
            Text85.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text85.Name = "Text85";
            Text85.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text85__GetValue);
            Text85.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text85.Font = new System.Drawing.Font("Arial", 7F);
            Text85.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text86 = new Stimulsoft.Report.Components.StiText();
            Text86.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.58, 0.05, 2.09, 0.4);
            Text86.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text86.Name = "Text86";
            Text86.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text86__GetValue);
            Text86.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text86.Font = new System.Drawing.Font("Arial", 7F);
            Text86.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text88 = new Stimulsoft.Report.Components.StiText();
            Text88.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.67, 0.05, 2.09, 0.4);
            Text88.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text88.Name = "Text88";
            Text88.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text88__GetValue);
            Text88.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text88.Font = new System.Drawing.Font("Arial", 7F);
            Text88.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text91 = new Stimulsoft.Report.Components.StiText();
            Text91.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.76, 0.05, 2.09, 0.4);
            Text91.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text91.Name = "Text91";
            Text91.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text91__GetValue);
            Text91.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text91.Font = new System.Drawing.Font("Arial", 7F);
            Text91.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text78 = new Stimulsoft.Report.Components.StiText();
            Text78.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.85, 0.05, 2.09, 0.4);
            Text78.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text78.Name = "Text78";
            Text78.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text78__GetValue);
            Text78.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text78.Font = new System.Drawing.Font("Arial", 7F);
            Text78.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            DataBand1.Page = Por_Rut;
            DataBand1.Parent = Por_Rut;
            Text65.Page = Por_Rut;
            Text65.Parent = DataBand1;
            Text66.Page = Por_Rut;
            Text66.Parent = DataBand1;
            Text69.Page = Por_Rut;
            Text69.Parent = DataBand1;
            Text77.Page = Por_Rut;
            Text77.Parent = DataBand1;
            Text192.Page = Por_Rut;
            Text192.Parent = DataBand1;
            Text84.Page = Por_Rut;
            Text84.Parent = DataBand1;
            Text85.Page = Por_Rut;
            Text85.Parent = DataBand1;
            Text86.Page = Por_Rut;
            Text86.Parent = DataBand1;
            Text88.Page = Por_Rut;
            Text88.Parent = DataBand1;
            Text91.Page = Por_Rut;
            Text91.Parent = DataBand1;
            Text78.Page = Por_Rut;
            Text78.Parent = DataBand1;
            DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text65,
                    Text66,
                    Text69,
                    Text77,
                    Text192,
                    Text84,
                    Text85,
                    Text86,
                    Text88,
                    Text91,
                    Text78});
            GroupFooterBand4 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.3, 25.94, 0.5);
            GroupFooterBand4.Name = "GroupFooterBand4";
            Text94 = new Stimulsoft.Report.Components.StiText();
            Text94.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.3, 0.05, 2.2, 0.4);
            Text94.Name = "Text94";
            Text94.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text94__GetValue);
            Text94.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text94.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text94.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text129 = new Stimulsoft.Report.Components.StiText();
            Text129.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(2.5, 0.05, 6.5, 0.4);
            Text129.Name = "Text129";
            Text129.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text129__GetValue);
            Text129.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text129.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text129.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text102 = new Stimulsoft.Report.Components.StiText();
            Text102.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9, 0.05, 2.2, 0.4);
            Text102.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text102.Name = "Text102";
            Text102.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text102__GetValue);
            Text102.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text102.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text102.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text137 = new Stimulsoft.Report.Components.StiText();
            Text137.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.05, 2.2, 0.4);
            Text137.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text137.Name = "Text137";
            Text137.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text137__GetValue);
            Text137.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text137.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text137.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text103 = new Stimulsoft.Report.Components.StiText();
            Text103.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.4, 0.05, 2.09, 0.4);
            Text103.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text103.Name = "Text103";
            Text103.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text103__GetValue);
            Text103.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text103.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text103.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text104 = new Stimulsoft.Report.Components.StiText();
            Text104.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.49, 0.05, 2.09, 0.4);
            Text104.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text104.Name = "Text104";
            Text104.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text104__GetValue);
            Text104.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text104.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text104.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text109 = new Stimulsoft.Report.Components.StiText();
            Text109.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.58, 0.05, 2.09, 0.4);
            Text109.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text109.Name = "Text109";
            Text109.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text109__GetValue);
            Text109.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text109.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text109.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text110 = new Stimulsoft.Report.Components.StiText();
            Text110.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.67, 0.05, 2.09, 0.4);
            Text110.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text110.Name = "Text110";
            Text110.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text110__GetValue);
            Text110.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text110.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text110.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text111 = new Stimulsoft.Report.Components.StiText();
            Text111.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.76, 0.05, 2.09, 0.4);
            Text111.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text111.Name = "Text111";
            Text111.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text111__GetValue);
            Text111.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text111.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text111.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text112 = new Stimulsoft.Report.Components.StiText();
            Text112.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.85, 0.05, 2.09, 0.4);
            Text112.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text112.Name = "Text112";
            Text112.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text112__GetValue);
            Text112.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text112.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text112.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            GroupFooterBand4.Page = Por_Rut;
            GroupFooterBand4.Parent = Por_Rut;
            Text94.Page = Por_Rut;
            Text94.Parent = GroupFooterBand4;
            Text129.Page = Por_Rut;
            Text129.Parent = GroupFooterBand4;
            Text102.Page = Por_Rut;
            Text102.Parent = GroupFooterBand4;
            Text137.Page = Por_Rut;
            Text137.Parent = GroupFooterBand4;
            Text103.Page = Por_Rut;
            Text103.Parent = GroupFooterBand4;
            Text104.Page = Por_Rut;
            Text104.Parent = GroupFooterBand4;
            Text109.Page = Por_Rut;
            Text109.Parent = GroupFooterBand4;
            Text110.Page = Por_Rut;
            Text110.Parent = GroupFooterBand4;
            Text111.Page = Por_Rut;
            Text111.Parent = GroupFooterBand4;
            Text112.Page = Por_Rut;
            Text112.Parent = GroupFooterBand4;
            GroupFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text94,
                    Text129,
                    Text102,
                    Text137,
                    Text103,
                    Text104,
                    Text109,
                    Text110,
                    Text111,
                    Text112});
            GroupFooterBand3 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.9, 25.94, 0.5);
            GroupFooterBand3.Name = "GroupFooterBand3";
            Text113 = new Stimulsoft.Report.Components.StiText();
            Text113.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 9, 0.4);
            Text113.Name = "Text113";
            Text113.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text113__GetValue);
            Text113.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text113.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text113.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text114 = new Stimulsoft.Report.Components.StiText();
            Text114.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9, 0.05, 2.2, 0.4);
            Text114.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text114.Name = "Text114";
            Text114.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text114__GetValue);
            Text114.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text114.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text114.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text138 = new Stimulsoft.Report.Components.StiText();
            Text138.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.05, 2.2, 0.4);
            Text138.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text138.Name = "Text138";
            Text138.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text138__GetValue);
            Text138.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text138.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text138.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text115 = new Stimulsoft.Report.Components.StiText();
            Text115.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.4, 0.05, 2.09, 0.4);
            Text115.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text115.Name = "Text115";
            Text115.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text115__GetValue);
            Text115.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text115.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text115.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text116 = new Stimulsoft.Report.Components.StiText();
            Text116.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.49, 0.05, 2.09, 0.4);
            Text116.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text116.Name = "Text116";
            Text116.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text116__GetValue);
            Text116.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text116.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text116.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text117 = new Stimulsoft.Report.Components.StiText();
            Text117.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.58, 0.05, 2.09, 0.4);
            Text117.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text117.Name = "Text117";
            Text117.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text117__GetValue);
            Text117.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text117.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text117.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text118 = new Stimulsoft.Report.Components.StiText();
            Text118.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.67, 0.05, 2.09, 0.4);
            Text118.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text118.Name = "Text118";
            Text118.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text118__GetValue);
            Text118.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text118.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text118.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text119 = new Stimulsoft.Report.Components.StiText();
            Text119.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.76, 0.05, 2.09, 0.4);
            Text119.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text119.Name = "Text119";
            Text119.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text119__GetValue);
            Text119.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text119.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text119.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text120 = new Stimulsoft.Report.Components.StiText();
            Text120.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.85, 0.05, 2.09, 0.4);
            Text120.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text120.Name = "Text120";
            Text120.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text120__GetValue);
            Text120.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text120.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text120.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            GroupFooterBand3.Page = Por_Rut;
            GroupFooterBand3.Parent = Por_Rut;
            Text113.Page = Por_Rut;
            Text113.Parent = GroupFooterBand3;
            Text114.Page = Por_Rut;
            Text114.Parent = GroupFooterBand3;
            Text138.Page = Por_Rut;
            Text138.Parent = GroupFooterBand3;
            Text115.Page = Por_Rut;
            Text115.Parent = GroupFooterBand3;
            Text116.Page = Por_Rut;
            Text116.Parent = GroupFooterBand3;
            Text117.Page = Por_Rut;
            Text117.Parent = GroupFooterBand3;
            Text118.Page = Por_Rut;
            Text118.Parent = GroupFooterBand3;
            Text119.Page = Por_Rut;
            Text119.Parent = GroupFooterBand3;
            Text120.Page = Por_Rut;
            Text120.Parent = GroupFooterBand3;
            GroupFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text113,
                    Text114,
                    Text138,
                    Text115,
                    Text116,
                    Text117,
                    Text118,
                    Text119,
                    Text120});
            FooterBand1 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 5.5, 25.94, 0.5);
            FooterBand1.Name = "FooterBand1";
            Text121 = new Stimulsoft.Report.Components.StiText();
            Text121.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 9, 0.4);
            Text121.Name = "Text121";
            Text121.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text121__GetValue);
            Text121.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text121.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text121.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text122 = new Stimulsoft.Report.Components.StiText();
            Text122.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9, 0.05, 2.2, 0.4);
            Text122.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text122.Name = "Text122";
            Text122.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text122__GetValue);
            Text122.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text122.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text122.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text142 = new Stimulsoft.Report.Components.StiText();
            Text142.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.05, 2.2, 0.4);
            Text142.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text142.Name = "Text142";
            Text142.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text142__GetValue);
            Text142.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text142.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text142.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text123 = new Stimulsoft.Report.Components.StiText();
            Text123.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.4, 0.05, 2.09, 0.4);
            Text123.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text123.Name = "Text123";
            Text123.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text123__GetValue);
            Text123.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text123.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text123.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text124 = new Stimulsoft.Report.Components.StiText();
            Text124.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.49, 0.05, 2.09, 0.4);
            Text124.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text124.Name = "Text124";
            Text124.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text124__GetValue);
            Text124.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text124.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text124.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text125 = new Stimulsoft.Report.Components.StiText();
            Text125.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.58, 0.05, 2.09, 0.4);
            Text125.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text125.Name = "Text125";
            Text125.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text125__GetValue);
            Text125.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text125.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text125.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text126 = new Stimulsoft.Report.Components.StiText();
            Text126.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.67, 0.05, 2.09, 0.4);
            Text126.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text126.Name = "Text126";
            Text126.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text126__GetValue);
            Text126.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text126.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text126.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text127 = new Stimulsoft.Report.Components.StiText();
            Text127.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.76, 0.05, 2.09, 0.4);
            Text127.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text127.Name = "Text127";
            Text127.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text127__GetValue);
            Text127.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text127.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text127.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text128 = new Stimulsoft.Report.Components.StiText();
            Text128.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.85, 0.05, 2.09, 0.4);
            Text128.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text128.Name = "Text128";
            Text128.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text128__GetValue);
            Text128.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text128.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text128.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            FooterBand1.Page = Por_Rut;
            FooterBand1.Parent = Por_Rut;
            Text121.Page = Por_Rut;
            Text121.Parent = FooterBand1;
            Text122.Page = Por_Rut;
            Text122.Parent = FooterBand1;
            Text142.Page = Por_Rut;
            Text142.Parent = FooterBand1;
            Text123.Page = Por_Rut;
            Text123.Parent = FooterBand1;
            Text124.Page = Por_Rut;
            Text124.Parent = FooterBand1;
            Text125.Page = Por_Rut;
            Text125.Parent = FooterBand1;
            Text126.Page = Por_Rut;
            Text126.Parent = FooterBand1;
            Text127.Page = Por_Rut;
            Text127.Parent = FooterBand1;
            Text128.Page = Por_Rut;
            Text128.Parent = FooterBand1;
            FooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text121,
                    Text122,
                    Text142,
                    Text123,
                    Text124,
                    Text125,
                    Text126,
                    Text127,
                    Text128});
            Por_Rut.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    PageHeaderBand1,
                    HeaderBand1,
                    GroupHeaderBand3,
                    GroupHeaderBand4,
                    DataBand1,
                    GroupFooterBand4,
                    GroupFooterBand3,
                    FooterBand1});
            Por_Cuenta = new Stimulsoft.Report.Components.StiPage();
            Por_Cuenta.Name = "Por_Cuenta";
            Por_Cuenta.PageHeight = 21.59;
            Por_Cuenta.PageWidth = 27.94;
            Por_Cuenta.Orientation = Stimulsoft.Report.Components.StiPageOrientation.Landscape;
            Por_Cuenta.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            Por_Cuenta.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
            Por_Cuenta.BeforePrint += new System.EventHandler(this.Por_Cuenta_Conditions);
            Por_Cuenta.Report = this;
            PageHeaderBand2 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            PageHeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 25.94, 1.45);
            PageHeaderBand2.Name = "PageHeaderBand2";
            Text39 = new Stimulsoft.Report.Components.StiText();
            Text39.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 12, 0.45);
            Text39.Name = "Text39";
            Text39.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text39__GetValue);
            Text39.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text39.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text39.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text40 = new Stimulsoft.Report.Components.StiText();
            Text40.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12, 0, 10, 0.4);
            Text40.Name = "Text40";
            Text40.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text40__GetValue);
            Text40.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text40.Font = new System.Drawing.Font("Arial", 7F);
            Text40.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text130 = new Stimulsoft.Report.Components.StiText();
            Text130.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22, 0, 3.94, 0.4);
            Text130.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text130.Name = "Text130";
            Text130.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text130__GetValue);
            Text130.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text130.Font = new System.Drawing.Font("Arial", 7F);
            Text130.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text193 = new Stimulsoft.Report.Components.StiText();
            Text193.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.5, 6, 0.4);
            Text193.Name = "Text193";
            Text193.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text193__GetValue);
            Text193.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text193.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text193.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text139 = new Stimulsoft.Report.Components.StiText();
            Text139.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22, 0.5, 3.94, 0.4);
            Text139.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text139.Name = "Text139";
            Text139.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text139__GetValue);
            Text139.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text139.Font = new System.Drawing.Font("Arial", 7F);
            Text139.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text10 = new Stimulsoft.Report.Components.StiText();
            Text10.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.95, 2.5, 0.4);
            Text10.Name = "Text10";
            Text10.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text10__GetValue);
            Text10.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text10.Font = new System.Drawing.Font("Arial", 7F);
            Text10.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text132 = new Stimulsoft.Report.Components.StiText();
            Text132.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(2.5, 0.95, 3, 0.4);
            Text132.Name = "Text132";
            Text132.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text132__GetValue);
            Text132.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text132.Font = new System.Drawing.Font("Arial", 7F);
            Text132.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text131 = new Stimulsoft.Report.Components.StiText();
            Text131.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0.95, 2, 0.4);
            Text131.Name = "Text131";
            Text131.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text131__GetValue);
            Text131.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text131.Font = new System.Drawing.Font("Arial", 7F);
            Text131.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text133 = new Stimulsoft.Report.Components.StiText();
            Text133.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(8, 0.95, 6, 0.4);
            Text133.Name = "Text133";
            Text133.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text133__GetValue);
            Text133.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text133.Font = new System.Drawing.Font("Arial", 7F);
            Text133.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text134 = new Stimulsoft.Report.Components.StiText();
            Text134.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14, 0.95, 1.5, 0.4);
            Text134.Name = "Text134";
            Text134.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text134__GetValue);
            Text134.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text134.Font = new System.Drawing.Font("Arial", 7F);
            Text134.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text135 = new Stimulsoft.Report.Components.StiText();
            Text135.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.5, 0.95, 6, 0.4);
            Text135.Name = "Text135";
            Text135.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text135__GetValue);
            Text135.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text135.Font = new System.Drawing.Font("Arial", 7F);
            Text135.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            PageHeaderBand2.Page = Por_Cuenta;
            PageHeaderBand2.Parent = Por_Cuenta;
            Text39.Page = Por_Cuenta;
            Text39.Parent = PageHeaderBand2;
            Text40.Page = Por_Cuenta;
            Text40.Parent = PageHeaderBand2;
            Text130.Page = Por_Cuenta;
            Text130.Parent = PageHeaderBand2;
            Text193.Page = Por_Cuenta;
            Text193.Parent = PageHeaderBand2;
            Text139.Page = Por_Cuenta;
            Text139.Parent = PageHeaderBand2;
            Text10.Page = Por_Cuenta;
            Text10.Parent = PageHeaderBand2;
            Text132.Page = Por_Cuenta;
            Text132.Parent = PageHeaderBand2;
            Text131.Page = Por_Cuenta;
            Text131.Parent = PageHeaderBand2;
            Text133.Page = Por_Cuenta;
            Text133.Parent = PageHeaderBand2;
            Text134.Page = Por_Cuenta;
            Text134.Parent = PageHeaderBand2;
            Text135.Page = Por_Cuenta;
            Text135.Parent = PageHeaderBand2;
            PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text39,
                    Text40,
                    Text130,
                    Text193,
                    Text139,
                    Text10,
                    Text132,
                    Text131,
                    Text133,
                    Text134,
                    Text135});
            HeaderBand2 = new Stimulsoft.Report.Components.StiHeaderBand();
            HeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.55, 25.94, 0.9);
            HeaderBand2.Name = "HeaderBand2";
            Text146 = new Stimulsoft.Report.Components.StiText();
            Text146.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 9, 0.85);
            Text146.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text146.Name = "Text146";
            Text146.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text146__GetValue);
            Text146.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text146.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text146.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text146.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text149 = new Stimulsoft.Report.Components.StiText();
            Text149.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9, 0, 2.2, 0.85);
            Text149.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text149.Name = "Text149";
            Text149.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text149__GetValue);
            Text149.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text149.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text149.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text149.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text194 = new Stimulsoft.Report.Components.StiText();
            Text194.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0, 2.2, 0.85);
            Text194.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text194.Name = "Text194";
            Text194.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text194__GetValue);
            Text194.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text194.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text194.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text194.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text150 = new Stimulsoft.Report.Components.StiText();
            Text150.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.4, 0, 2.09, 0.85);
            Text150.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text150.Name = "Text150";
            Text150.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text150__GetValue);
            Text150.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text150.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text150.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text150.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text151 = new Stimulsoft.Report.Components.StiText();
            Text151.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.49, 0, 2.09, 0.85);
            Text151.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text151.Name = "Text151";
            Text151.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text151__GetValue);
            Text151.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text151.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text151.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text151.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text152 = new Stimulsoft.Report.Components.StiText();
            Text152.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.58, 0, 2.09, 0.85);
            Text152.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text152.Name = "Text152";
            Text152.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text152__GetValue);
            Text152.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text152.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text152.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text152.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text153 = new Stimulsoft.Report.Components.StiText();
            Text153.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.67, 0, 2.09, 0.85);
            Text153.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text153.Name = "Text153";
            Text153.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text153__GetValue);
            Text153.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text153.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text153.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text153.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text154 = new Stimulsoft.Report.Components.StiText();
            Text154.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.76, 0, 2.09, 0.85);
            Text154.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text154.Name = "Text154";
            Text154.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text154__GetValue);
            Text154.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text154.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text154.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text154.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text148 = new Stimulsoft.Report.Components.StiText();
            Text148.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.85, 0, 2.09, 0.85);
            Text148.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text148.Name = "Text148";
            Text148.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text148__GetValue);
            Text148.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text148.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text148.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text148.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            HeaderBand2.Page = Por_Cuenta;
            HeaderBand2.Parent = Por_Cuenta;
            Text146.Page = Por_Cuenta;
            Text146.Parent = HeaderBand2;
            Text149.Page = Por_Cuenta;
            Text149.Parent = HeaderBand2;
            Text194.Page = Por_Cuenta;
            Text194.Parent = HeaderBand2;
            Text150.Page = Por_Cuenta;
            Text150.Parent = HeaderBand2;
            Text151.Page = Por_Cuenta;
            Text151.Parent = HeaderBand2;
            Text152.Page = Por_Cuenta;
            Text152.Parent = HeaderBand2;
            Text153.Page = Por_Cuenta;
            Text153.Parent = HeaderBand2;
            Text154.Page = Por_Cuenta;
            Text154.Parent = HeaderBand2;
            Text148.Page = Por_Cuenta;
            Text148.Parent = HeaderBand2;
            HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text146,
                    Text149,
                    Text194,
                    Text150,
                    Text151,
                    Text152,
                    Text153,
                    Text154,
                    Text148});
            GroupHeaderBand5 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand5.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.55, 25.94, 0.5);
            GroupHeaderBand5.Name = "GroupHeaderBand5";
            GroupHeaderBand5.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand5__GetValue);
            GroupHeaderBand5.Rendering += new System.EventHandler(this.GroupHeaderBand5__Rendering);
            GroupHeaderBand5.BeginRender += new System.EventHandler(this.GroupHeaderBand5__BeginRender);
            GroupHeaderBand5.EndRender += new System.EventHandler(this.GroupHeaderBand5__EndRender);
            Text140 = new Stimulsoft.Report.Components.StiText();
            Text140.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 1.5, 0.4);
            Text140.Name = "Text140";
            Text140.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text140__GetValue);
            Text140.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text140.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text140.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text141 = new Stimulsoft.Report.Components.StiText();
            Text141.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.5, 0.05, 12, 0.4);
            Text141.Name = "Text141";
            Text141.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text141__GetValue);
            Text141.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text141.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text141.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            GroupHeaderBand5.Page = Por_Cuenta;
            GroupHeaderBand5.Parent = Por_Cuenta;
            Text140.Page = Por_Cuenta;
            Text140.Parent = GroupHeaderBand5;
            Text141.Page = Por_Cuenta;
            Text141.Parent = GroupHeaderBand5;
            GroupHeaderBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text140,
                    Text141});
            GroupHeaderBand6 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.15, 25.94, 0.5);
            GroupHeaderBand6.Name = "GroupHeaderBand6";
            GroupHeaderBand6.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand6__GetValue);
            GroupHeaderBand6.BeforePrint += new System.EventHandler(this.GroupHeaderBand6_Conditions);
            GroupHeaderBand6.Rendering += new System.EventHandler(this.GroupHeaderBand6__Rendering);
            GroupHeaderBand6.BeginRender += new System.EventHandler(this.GroupHeaderBand6__BeginRender);
            GroupHeaderBand6.EndRender += new System.EventHandler(this.GroupHeaderBand6__EndRender);
            Text143 = new Stimulsoft.Report.Components.StiText();
            Text143.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.3, 0.05, 1.2, 0.4);
            Text143.Name = "Text143";
            Text143.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text143__GetValue);
            Text143.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text143.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text143.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text144 = new Stimulsoft.Report.Components.StiText();
            Text144.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.5, 0.05, 2.2, 0.4);
            Text144.Name = "Text144";
            Text144.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text144__GetValue);
            Text144.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text144.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text144.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text145 = new Stimulsoft.Report.Components.StiText();
            Text145.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.7, 0.05, 5.3, 0.4);
            Text145.Name = "Text145";
            Text145.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text145__GetValue);
            Text145.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text145.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text145.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text160 = new Stimulsoft.Report.Components.StiText();
            Text160.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9, 0.05, 2.2, 0.4);
            Text160.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text160.Name = "Text160";
            Text160.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text160__GetValue);
            Text160.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text160.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text160.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            GroupHeaderBand6.Page = Por_Cuenta;
            GroupHeaderBand6.Parent = Por_Cuenta;
            Text143.Page = Por_Cuenta;
            Text143.Parent = GroupHeaderBand6;
            Text144.Page = Por_Cuenta;
            Text144.Parent = GroupHeaderBand6;
            Text145.Page = Por_Cuenta;
            Text145.Parent = GroupHeaderBand6;
            Text160.Page = Por_Cuenta;
            Text160.Parent = GroupHeaderBand6;
            GroupHeaderBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text143,
                    Text144,
                    Text145,
                    Text160});
            DataBand2 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.75, 25.94, 0.45);
            DataBand2.Name = "DataBand2";
            DataBand2.DataSourceName = "sp_conAnalisisCtaCte";
            DataBand2.Rendering += new System.EventHandler(this.DataBand2__Rendering);
            DataBand2.BeginRender += new System.EventHandler(this.DataBand2__BeginRender);
            DataBand2.EndRender += new System.EventHandler(this.DataBand2__EndRender);
            Text155 = new Stimulsoft.Report.Components.StiText();
            Text155.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.3, 0.05, 1.6, 0.4);
            Text155.Name = "Text155";
            Text155.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text155__GetValue);
            Text155.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text155.Font = new System.Drawing.Font("Arial", 7F);
            Text155.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            Text156 = new Stimulsoft.Report.Components.StiText();
            Text156.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.9, 0.05, 1.4, 0.4);
            Text156.Name = "Text156";
            Text156.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text156__GetValue);
            Text156.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text156.Font = new System.Drawing.Font("Arial", 7F);
            Text156.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text157 = new Stimulsoft.Report.Components.StiText();
            Text157.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.3, 0.05, 1, 0.4);
            Text157.Name = "Text157";
            Text157.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text157__GetValue);
            Text157.GetToolTip += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text157__GetToolTip);
            Text157.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text157.Font = new System.Drawing.Font("Arial", 7F);
            Text157.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text158 = new Stimulsoft.Report.Components.StiText();
            Text158.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.3, 0.05, 4.7, 0.4);
            Text158.Name = "Text158";
            Text158.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text158__GetValue);
            Text158.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text158.Font = new System.Drawing.Font("Arial", 7F);
            Text158.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text195 = new Stimulsoft.Report.Components.StiText();
            Text195.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.05, 2.2, 0.4);
            Text195.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text195.Name = "Text195";
            Text195.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text195__GetValue);
            Text195.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text195.Font = new System.Drawing.Font("Arial", 7F);
            Text195.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text161 = new Stimulsoft.Report.Components.StiText();
            Text161.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.4, 0.05, 2.09, 0.4);
            Text161.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text161.Name = "Text161";
            Text161.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text161__GetValue);
            Text161.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text161.Font = new System.Drawing.Font("Arial", 7F);
            Text161.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text162 = new Stimulsoft.Report.Components.StiText();
            Text162.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.49, 0.05, 2.09, 0.4);
            Text162.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text162.Name = "Text162";
            Text162.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text162__GetValue);
            Text162.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text162.Font = new System.Drawing.Font("Arial", 7F);
            Text162.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text163 = new Stimulsoft.Report.Components.StiText();
            Text163.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.58, 0.05, 2.09, 0.4);
            Text163.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text163.Name = "Text163";
            Text163.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text163__GetValue);
            Text163.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text163.Font = new System.Drawing.Font("Arial", 7F);
            Text163.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text164 = new Stimulsoft.Report.Components.StiText();
            Text164.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.67, 0.05, 2.09, 0.4);
            Text164.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text164.Name = "Text164";
            Text164.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text164__GetValue);
            Text164.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text164.Font = new System.Drawing.Font("Arial", 7F);
            Text164.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text165 = new Stimulsoft.Report.Components.StiText();
            Text165.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.76, 0.05, 2.09, 0.4);
            Text165.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text165.Name = "Text165";
            Text165.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text165__GetValue);
            Text165.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text165.Font = new System.Drawing.Font("Arial", 7F);
            Text165.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text159 = new Stimulsoft.Report.Components.StiText();
            Text159.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.85, 0.05, 2.09, 0.4);
            Text159.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text159.Name = "Text159";
            Text159.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text159__GetValue);
            Text159.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text159.Font = new System.Drawing.Font("Arial", 7F);
            Text159.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            DataBand2.Page = Por_Cuenta;
            DataBand2.Parent = Por_Cuenta;
            Text155.Page = Por_Cuenta;
            Text155.Parent = DataBand2;
            Text156.Page = Por_Cuenta;
            Text156.Parent = DataBand2;
            Text157.Page = Por_Cuenta;
            Text157.Parent = DataBand2;
            Text158.Page = Por_Cuenta;
            Text158.Parent = DataBand2;
            Text195.Page = Por_Cuenta;
            Text195.Parent = DataBand2;
            Text161.Page = Por_Cuenta;
            Text161.Parent = DataBand2;
            Text162.Page = Por_Cuenta;
            Text162.Parent = DataBand2;
            Text163.Page = Por_Cuenta;
            Text163.Parent = DataBand2;
            Text164.Page = Por_Cuenta;
            Text164.Parent = DataBand2;
            Text165.Page = Por_Cuenta;
            Text165.Parent = DataBand2;
            Text159.Page = Por_Cuenta;
            Text159.Parent = DataBand2;
            DataBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text155,
                    Text156,
                    Text157,
                    Text158,
                    Text195,
                    Text161,
                    Text162,
                    Text163,
                    Text164,
                    Text165,
                    Text159});
            GroupFooterBand6 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.3, 25.94, 0.5);
            GroupFooterBand6.Name = "GroupFooterBand6";
            Text173 = new Stimulsoft.Report.Components.StiText();
            Text173.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.3, 0.05, 2.2, 0.4);
            Text173.Name = "Text173";
            Text173.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text173__GetValue);
            Text173.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text173.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text173.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text174 = new Stimulsoft.Report.Components.StiText();
            Text174.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(2.5, 0.05, 6.5, 0.4);
            Text174.Name = "Text174";
            Text174.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text174__GetValue);
            Text174.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text174.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text174.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text166 = new Stimulsoft.Report.Components.StiText();
            Text166.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9, 0.05, 2.2, 0.4);
            Text166.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text166.Name = "Text166";
            Text166.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text166__GetValue);
            Text166.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text166.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text166.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text196 = new Stimulsoft.Report.Components.StiText();
            Text196.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.05, 2.2, 0.4);
            Text196.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text196.Name = "Text196";
            Text196.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text196__GetValue);
            Text196.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text196.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text196.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text167 = new Stimulsoft.Report.Components.StiText();
            Text167.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.4, 0.05, 2.09, 0.4);
            Text167.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text167.Name = "Text167";
            Text167.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text167__GetValue);
            Text167.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text167.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text167.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text168 = new Stimulsoft.Report.Components.StiText();
            Text168.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.49, 0.05, 2.09, 0.4);
            Text168.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text168.Name = "Text168";
            Text168.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text168__GetValue);
            Text168.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text168.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text168.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text169 = new Stimulsoft.Report.Components.StiText();
            Text169.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.58, 0.05, 2.09, 0.4);
            Text169.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text169.Name = "Text169";
            Text169.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text169__GetValue);
            Text169.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text169.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text169.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text170 = new Stimulsoft.Report.Components.StiText();
            Text170.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.67, 0.05, 2.09, 0.4);
            Text170.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text170.Name = "Text170";
            Text170.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text170__GetValue);
            Text170.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text170.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text170.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text171 = new Stimulsoft.Report.Components.StiText();
            Text171.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.76, 0.05, 2.09, 0.4);
            Text171.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text171.Name = "Text171";
            Text171.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text171__GetValue);
            Text171.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text171.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text171.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text172 = new Stimulsoft.Report.Components.StiText();
            Text172.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.85, 0.05, 2.09, 0.4);
            Text172.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text172.Name = "Text172";
            Text172.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text172__GetValue);
            Text172.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text172.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text172.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            GroupFooterBand6.Page = Por_Cuenta;
            GroupFooterBand6.Parent = Por_Cuenta;
            Text173.Page = Por_Cuenta;
            Text173.Parent = GroupFooterBand6;
            Text174.Page = Por_Cuenta;
            Text174.Parent = GroupFooterBand6;
            Text166.Page = Por_Cuenta;
            Text166.Parent = GroupFooterBand6;
            Text196.Page = Por_Cuenta;
            Text196.Parent = GroupFooterBand6;
            Text167.Page = Por_Cuenta;
            Text167.Parent = GroupFooterBand6;
            Text168.Page = Por_Cuenta;
            Text168.Parent = GroupFooterBand6;
            Text169.Page = Por_Cuenta;
            Text169.Parent = GroupFooterBand6;
            Text170.Page = Por_Cuenta;
            Text170.Parent = GroupFooterBand6;
            Text171.Page = Por_Cuenta;
            Text171.Parent = GroupFooterBand6;
            Text172.Page = Por_Cuenta;
            Text172.Parent = GroupFooterBand6;
            GroupFooterBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text173,
                    Text174,
                    Text166,
                    Text196,
                    Text167,
                    Text168,
                    Text169,
                    Text170,
                    Text171,
                    Text172});
            GroupFooterBand5 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand5.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.9, 25.94, 0.5);
            GroupFooterBand5.Name = "GroupFooterBand5";
            Text147 = new Stimulsoft.Report.Components.StiText();
            Text147.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 1.5, 0.4);
            Text147.Name = "Text147";
            Text147.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text147__GetValue);
            Text147.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text147.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text147.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text175 = new Stimulsoft.Report.Components.StiText();
            Text175.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.5, 0.05, 7.5, 0.4);
            Text175.Name = "Text175";
            Text175.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text175__GetValue);
            Text175.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text175.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text175.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text176 = new Stimulsoft.Report.Components.StiText();
            Text176.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9, 0.05, 2.2, 0.4);
            Text176.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text176.Name = "Text176";
            Text176.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text176__GetValue);
            Text176.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text176.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text176.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text197 = new Stimulsoft.Report.Components.StiText();
            Text197.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.05, 2.2, 0.4);
            Text197.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text197.Name = "Text197";
            Text197.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text197__GetValue);
            Text197.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text197.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text197.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text177 = new Stimulsoft.Report.Components.StiText();
            Text177.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.4, 0.05, 2.09, 0.4);
            Text177.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text177.Name = "Text177";
            Text177.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text177__GetValue);
            Text177.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text177.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text177.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text178 = new Stimulsoft.Report.Components.StiText();
            Text178.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.49, 0.05, 2.09, 0.4);
            Text178.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text178.Name = "Text178";
            Text178.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text178__GetValue);
            Text178.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text178.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text178.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text179 = new Stimulsoft.Report.Components.StiText();
            Text179.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.58, 0.05, 2.09, 0.4);
            Text179.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text179.Name = "Text179";
            Text179.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text179__GetValue);
            Text179.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text179.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text179.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text180 = new Stimulsoft.Report.Components.StiText();
            Text180.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.67, 0.05, 2.09, 0.4);
            Text180.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text180.Name = "Text180";
            Text180.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text180__GetValue);
            Text180.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text180.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text180.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text181 = new Stimulsoft.Report.Components.StiText();
            Text181.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.76, 0.05, 2.09, 0.4);
            Text181.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text181.Name = "Text181";
            Text181.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text181__GetValue);
            Text181.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text181.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text181.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text182 = new Stimulsoft.Report.Components.StiText();
            Text182.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.85, 0.05, 2.09, 0.4);
            Text182.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text182.Name = "Text182";
            Text182.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text182__GetValue);
            Text182.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text182.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text182.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            GroupFooterBand5.Page = Por_Cuenta;
            GroupFooterBand5.Parent = Por_Cuenta;
            Text147.Page = Por_Cuenta;
            Text147.Parent = GroupFooterBand5;
            Text175.Page = Por_Cuenta;
            Text175.Parent = GroupFooterBand5;
            Text176.Page = Por_Cuenta;
            Text176.Parent = GroupFooterBand5;
            Text197.Page = Por_Cuenta;
            Text197.Parent = GroupFooterBand5;
            Text177.Page = Por_Cuenta;
            Text177.Parent = GroupFooterBand5;
            Text178.Page = Por_Cuenta;
            Text178.Parent = GroupFooterBand5;
            Text179.Page = Por_Cuenta;
            Text179.Parent = GroupFooterBand5;
            Text180.Page = Por_Cuenta;
            Text180.Parent = GroupFooterBand5;
            Text181.Page = Por_Cuenta;
            Text181.Parent = GroupFooterBand5;
            Text182.Page = Por_Cuenta;
            Text182.Parent = GroupFooterBand5;
            GroupFooterBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text147,
                    Text175,
                    Text176,
                    Text197,
                    Text177,
                    Text178,
                    Text179,
                    Text180,
                    Text181,
                    Text182});
            FooterBand2 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 5.5, 25.94, 0.5);
            FooterBand2.Name = "FooterBand2";
            Text183 = new Stimulsoft.Report.Components.StiText();
            Text183.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.05, 9, 0.4);
            Text183.Name = "Text183";
            Text183.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text183__GetValue);
            Text183.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text183.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text183.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiGeneralFormatService();
            Text184 = new Stimulsoft.Report.Components.StiText();
            Text184.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9, 0.05, 2.2, 0.4);
            Text184.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text184.Name = "Text184";
            Text184.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text184__GetValue);
            Text184.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text184.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text184.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text198 = new Stimulsoft.Report.Components.StiText();
            Text198.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.2, 0.05, 2.2, 0.4);
            Text198.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text198.Name = "Text198";
            Text198.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text198__GetValue);
            Text198.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text198.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text198.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text185 = new Stimulsoft.Report.Components.StiText();
            Text185.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.4, 0.05, 2.09, 0.4);
            Text185.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text185.Name = "Text185";
            Text185.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text185__GetValue);
            Text185.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text185.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text185.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text186 = new Stimulsoft.Report.Components.StiText();
            Text186.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.49, 0.05, 2.09, 0.4);
            Text186.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text186.Name = "Text186";
            Text186.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text186__GetValue);
            Text186.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text186.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text186.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text187 = new Stimulsoft.Report.Components.StiText();
            Text187.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.58, 0.05, 2.09, 0.4);
            Text187.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text187.Name = "Text187";
            Text187.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text187__GetValue);
            Text187.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text187.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text187.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text188 = new Stimulsoft.Report.Components.StiText();
            Text188.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.67, 0.05, 2.09, 0.4);
            Text188.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text188.Name = "Text188";
            Text188.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text188__GetValue);
            Text188.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text188.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text188.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text189 = new Stimulsoft.Report.Components.StiText();
            Text189.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.76, 0.05, 2.09, 0.4);
            Text189.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text189.Name = "Text189";
            Text189.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text189__GetValue);
            Text189.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text189.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text189.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text190 = new Stimulsoft.Report.Components.StiText();
            Text190.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.85, 0.05, 2.09, 0.4);
            Text190.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text190.Name = "Text190";
            Text190.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text190__GetValue);
            Text190.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text190.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text190.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            FooterBand2.Page = Por_Cuenta;
            FooterBand2.Parent = Por_Cuenta;
            Text183.Page = Por_Cuenta;
            Text183.Parent = FooterBand2;
            Text184.Page = Por_Cuenta;
            Text184.Parent = FooterBand2;
            Text198.Page = Por_Cuenta;
            Text198.Parent = FooterBand2;
            Text185.Page = Por_Cuenta;
            Text185.Parent = FooterBand2;
            Text186.Page = Por_Cuenta;
            Text186.Parent = FooterBand2;
            Text187.Page = Por_Cuenta;
            Text187.Parent = FooterBand2;
            Text188.Page = Por_Cuenta;
            Text188.Parent = FooterBand2;
            Text189.Page = Por_Cuenta;
            Text189.Parent = FooterBand2;
            Text190.Page = Por_Cuenta;
            Text190.Parent = FooterBand2;
            FooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text183,
                    Text184,
                    Text198,
                    Text185,
                    Text186,
                    Text187,
                    Text188,
                    Text189,
                    Text190});
            Por_Cuenta.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    PageHeaderBand2,
                    HeaderBand2,
                    GroupHeaderBand5,
                    GroupHeaderBand6,
                    DataBand2,
                    GroupFooterBand6,
                    GroupFooterBand5,
                    FooterBand2});
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                    Por_Rut,
                    Por_Cuenta});
            this.AggregateFunctions = new object[] {
                    this.Text80_Sum,
                    this.Text67_Sum,
                    this.Text102_Sum,
                    this.Text103_Sum,
                    this.Text104_Sum,
                    this.Text109_Sum,
                    this.Text110_Sum,
                    this.Text111_Sum,
                    this.Text112_Sum,
                    this.Text137_Sum,
                    this.Text160_Sum,
                    this.Text114_Sum,
                    this.Text115_Sum,
                    this.Text116_Sum,
                    this.Text117_Sum,
                    this.Text118_Sum,
                    this.Text119_Sum,
                    this.Text120_Sum,
                    this.Text138_Sum,
                    this.Text122_Sum,
                    this.Text123_Sum,
                    this.Text124_Sum,
                    this.Text125_Sum,
                    this.Text126_Sum,
                    this.Text127_Sum,
                    this.Text128_Sum,
                    this.Text142_Sum,
                    this.Text166_Sum,
                    this.Text167_Sum,
                    this.Text168_Sum,
                    this.Text169_Sum,
                    this.Text170_Sum,
                    this.Text171_Sum,
                    this.Text172_Sum,
                    this.Text196_Sum,
                    this.Text176_Sum,
                    this.Text177_Sum,
                    this.Text178_Sum,
                    this.Text179_Sum,
                    this.Text180_Sum,
                    this.Text181_Sum,
                    this.Text182_Sum,
                    this.Text197_Sum,
                    this.Text184_Sum,
                    this.Text185_Sum,
                    this.Text186_Sum,
                    this.Text187_Sum,
                    this.Text188_Sum,
                    this.Text189_Sum,
                    this.Text190_Sum,
                    this.Text198_Sum};
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            this.sp_Registro_Sel.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string))});
            this.sp_Registro_Sel.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@rutemp", 22, 20)});
            this.DataSources.Add(this.sp_Registro_Sel);
            this.sp_conAnalisisCtaCte.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("NombreCuenta", "NombreCuenta", "NombreCuenta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut", "rut", "rut", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("dv", "dv", "dv", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nomcte", "nomcte", "nomcte", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("alias_doc", "alias_doc", "alias_doc", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nomdoc", "nomdoc", "nomdoc", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fechaven", "fechaven", "fechaven", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldo", "saldo", "saldo", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tramo1", "tramo1", "tramo1", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tramo2", "tramo2", "tramo2", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tramo3", "tramo3", "tramo3", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tramo4", "tramo4", "tramo4", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tramo5", "tramo5", "tramo5", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tramo6", "tramo6", "tramo6", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("vencido", "vencido", "vencido", typeof(decimal))});
            this.sp_conAnalisisCtaCte.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecha", 4, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctaini", 22, 20),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctafin", 22, 20),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctacteini", 22, 10),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@ctactefin", 22, 10),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@t1", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@t2", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@t3", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@t4", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@t5", 8, 0)});
            this.DataSources.Add(this.sp_conAnalisisCtaCte);
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("Conexión", "Conexión", "", false));
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            this.sp_conAnalisisCtaCte.Connecting += new System.EventHandler(this.Getsp_conAnalisisCtaCte_SqlCommand);
        }
        #endregion StiReport Designer generated code - do not modify
    }
}
