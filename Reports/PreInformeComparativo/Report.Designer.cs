// Report "INFORME COMPARATIVO" (PreInformeComparativo.dll): the designer's InitializeComponent chain (page, bands and texts in the designer's tree order, totals, data dictionary).
namespace Reports
{
    using System;
    using System.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Report variables, defaults, the page and its header bands; continues in InitializeComponent2.
        /// </summary>
        private void InitializeComponent()
        {
            GrupoiNFO = new Report.GrupoiNFODataSource();
            Meses = new Report.MesesDataSource();
            Grupos = new Report.GruposDataSource();
            Items = new Report.ItemsDataSource();
            DatosSucursal = new Report.DatosSucursalDataSource();
            preCargaValores = new Report.preCargaValoresDataSource();
            priSucursales = new Report.priSucursalesDataSource();
            UnidadesNegocio = new Report.UnidadesNegocioDataSource();
            DatosUnidadFin = new Report.DatosUnidadFinDataSource();
            DatosUnidadIni = new Report.DatosUnidadIniDataSource();
            sp_Registro_Sel = new Report.sp_Registro_SelDataSource();
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "periodo", "periodo", "", typeof(System.Int32), "2023", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, true));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "mes", "Mes", "", typeof(System.Int64), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Expression, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "GrupoI", "GrupoI", "", typeof(System.Int32), "3000000", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "GrupoF", "GrupoF", "", typeof(System.Int32), "4901007", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "FECINI", "Desde", "", typeof(System.DateTime), "DateSerial(Year(DateTime.Now), Month(DateTime.Now) + 0, 1)", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Expression, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "FECFIN", "Hasta", "", typeof(System.DateTime), "Today", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Expression, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Sucursales", "Sucursales", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "UniNegIni", "UniNegIni", "", typeof(System.Int32), "-1", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, true, new Stimulsoft.Report.Dictionary.StiDialogInfo(Stimulsoft.Report.Dictionary.StiDateTimeType.Date, "", false, "UnidadesNegocio.idUniNeg", "UnidadesNegocio.descripcion")));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "UnidadFin", "UnidadFin", "", typeof(System.Int32), "-1", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, true, new Stimulsoft.Report.Dictionary.StiDialogInfo(Stimulsoft.Report.Dictionary.StiDateTimeType.Date, "", false, "UnidadesNegocio.idUniNeg", "UnidadesNegocio.descripcion")));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RutEmpresa", "RutEmpresa", "", typeof(System.String), "76377910", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Coddoc", "Coddoc", "", typeof(System.Int32), "2", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Itemini", "Itemini", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, true, new Stimulsoft.Report.Dictionary.StiDialogInfo(Stimulsoft.Report.Dictionary.StiDateTimeType.Date, "", false, "Items.codigo", "Items.descripcion")));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "nombgrupoini", "nombgrupoini", "", typeof(System.String), "INGRESOS", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "nombgrupofin", "nombgrupofin", "", typeof(System.String), "REAJUSTES", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "nomunineg", "nomunineg", "", typeof(System.String), "TODAS", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.NeedsCompiling = false;
            this.Text8_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum3 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum4 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum5 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum6 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum7 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum8 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum9 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum10 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum11 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum12 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text9_Sum13 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text15_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum3 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum4 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum5 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum6 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum7 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum8 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum9 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum10 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum11 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum12 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text17_Sum13 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text29_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text29_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text19_Sum1 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.Text19_Sum2 = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService();
            this.periodo = 2023;
            this.mes = 0;
            this.GrupoI = 3000000;
            this.GrupoF = 4901007;
            this.FECINI = Stimulsoft.Report.Dictionary.StiFunctionsDate.DateSerial(Stimulsoft.Report.Dictionary.StiFunctionsDate.Year(System.DateTime.Now), (Stimulsoft.Report.Dictionary.StiFunctionsDate.Month(System.DateTime.Now) + 0), 1);
            this.FECFIN = Today;
            this.Sucursales = 0;
            this.UniNegIni = -1;
            this.UnidadFin = -1;
            this.RutEmpresa = "76377910";
            this.Coddoc = 2;
            this.Itemini = 0;
            this.nombgrupoini = "INGRESOS";
            this.nombgrupofin = "REAJUSTES";
            this.nomunineg = "TODAS";
            this.EngineVersion = Stimulsoft.Report.Engine.StiEngineVersion.EngineV2;
            this.ReferencedAssemblies = new System.String[] { "System.Dll", "System.Drawing.Dll", "System.Windows.Forms.Dll", "System.Data.Dll", "System.Xml.Dll", "Stimulsoft.Controls.Dll", "Stimulsoft.Base.Dll", "Stimulsoft.Report.Dll" };
            this.ReportAlias = "Report";
            this.ReportName = "Report";
            this.ReportUnit = Stimulsoft.Report.StiReportUnitType.Centimeters;
            this.ReportVersion = "2012.3.1500";
            this.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.CSharp;
            Principal = new Stimulsoft.Report.Components.StiPage();
            ((Stimulsoft.Report.StiBase)(Principal)).Name = "Principal";
            Principal.PageHeight = 27.94;
            Principal.PageWidth = 21.59;
            Principal.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            Principal.Report = this;
            Principal.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
            ((Stimulsoft.Report.Components.StiContainer)(Principal)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            PageHeaderBand1 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            ((Stimulsoft.Report.Components.StiComponent)(PageHeaderBand1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 19.6, 3.1);
            ((Stimulsoft.Report.StiBase)(PageHeaderBand1)).Name = "PageHeaderBand1";
            ((Stimulsoft.Report.Components.StiContainer)(PageHeaderBand1)).Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ((Stimulsoft.Report.Components.StiContainer)(PageHeaderBand1)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text5 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text5)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text5)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 19.6, 0.8);
            ((Stimulsoft.Report.StiBase)(Text5)).Name = "Text5";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text5)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text5__GetValue);
            Text5.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text5.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text5.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text5.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text5.Font = new System.Drawing.Font("Arial", 14F, System.Drawing.FontStyle.Bold);
            Text5.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text5)).Interaction = null;
            Text5.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text5.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text5.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text10 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text10)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text10)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.4, 0.8, 1.4, 0.4);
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
            Text10.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text11 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text11)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text11)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.4, 1.2, 1.4, 0.4);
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
            Text11.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text12 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text12)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text12)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.4, 1.6, 1.4, 0.4);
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
            Text12.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text13 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text13)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text13)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17, 1.6, 2.6, 0.4);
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
            ((Stimulsoft.Report.Components.StiText)(Text13)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiTimeFormatService("HH:mm:ss");
            Text13.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text39 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text39)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text39)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.8, 0.8, 0.2, 0.4);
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
            ((Stimulsoft.Report.Components.StiComponent)(Text40)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.8, 1.2, 0.2, 0.4);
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
            Text40.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text41 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text41)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text41)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.8, 1.6, 0.2, 0.4);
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
            Text41.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text42 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text42)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text42)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17, 1.2, 2.6, 0.4);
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
            ((Stimulsoft.Report.Components.StiText)(Text42)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", "");
            Text42.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text43 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text43)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text43)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17, 0.8, 2.6, 0.4);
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
            Text4 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text4)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text4)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.8, 9, 0.4);
            ((Stimulsoft.Report.StiBase)(Text4)).Name = "Text4";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text4)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text4__GetValue);
            Text4.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text4.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text4.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text4.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text4.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text4)).Interaction = null;
            Text4.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text4.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text4.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text14 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text14)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text14)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2, 15, 0.4);
            ((Stimulsoft.Report.StiBase)(Text14)).Name = "Text14";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text14)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text14__GetValue);
            Text14.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text14.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text14.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text14.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text14.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text14.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text14)).Interaction = null;
            Text14.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text14.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text14.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text1 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text1)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.2, 1.8, 0.4);
            Text1.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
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
            ((Stimulsoft.Report.Components.StiText)(Text1)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text1.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text28 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text28)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text28)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.8, 1.2, 1, 0.4);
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
            Text28.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text7 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text7)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text7)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.4, 15, 0.4);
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
            Text7.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text23 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text23)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text23)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.6, 15, 0.4);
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
            HorizontalLinePrimitive1 = new Stimulsoft.Report.Components.StiHorizontalLinePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(HorizontalLinePrimitive1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3, 19.6, 0.02);
            ((Stimulsoft.Report.StiBase)(HorizontalLinePrimitive1)).Name = "HorizontalLinePrimitive1";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(HorizontalLinePrimitive1)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(HorizontalLinePrimitive1)).Interaction = null;
            PageFooterBand1 = new Stimulsoft.Report.Components.StiPageFooterBand();
            ((Stimulsoft.Report.Components.StiComponent)(PageFooterBand1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 25.94, 19.6, 0.4);
            ((Stimulsoft.Report.StiBase)(PageFooterBand1)).Name = "PageFooterBand1";
            ((Stimulsoft.Report.Components.StiContainer)(PageFooterBand1)).Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ((Stimulsoft.Report.Components.StiContainer)(PageFooterBand1)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            HeaderBand1 = new Stimulsoft.Report.Components.StiHeaderBand();
            ((Stimulsoft.Report.Components.StiComponent)(HeaderBand1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.5, 19.6, 1);
            ((Stimulsoft.Report.StiBase)(HeaderBand1)).Name = "HeaderBand1";
            ((Stimulsoft.Report.Components.StiContainer)(HeaderBand1)).Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ((Stimulsoft.Report.Components.StiContainer)(HeaderBand1)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text30 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text30)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text30)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.5, 1.4, 0.5);
            ((Stimulsoft.Report.StiBase)(Text30)).Name = "Text30";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text30)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text30__GetValue);
            Text30.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text30.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text30.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text30.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text30.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text30.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text30)).Interaction = null;
            Text30.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text30.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text30.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text31 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text31)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text31)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0, 6.8, 0.5);
            ((Stimulsoft.Report.StiBase)(Text31)).Name = "Text31";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text31)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text31__GetValue);
            Text31.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text31.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text31.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text31.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text31.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text31.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text31)).Interaction = null;
            Text31.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text31.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text31.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text48 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text48)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text48)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0, 6.8, 0.5);
            ((Stimulsoft.Report.StiBase)(Text48)).Name = "Text48";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text48)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text48__GetValue);
            Text48.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text48.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text48.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text48.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text48.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text48.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text48)).Interaction = null;
            Text48.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text48.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text48.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text32 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text32)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text32)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.1, 0.5, 1.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text32)).Name = "Text32";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text32)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text32__GetValue);
            Text32.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text32.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text32.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text32.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text32.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text32.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text32)).Interaction = null;
            Text32.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text32.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text32.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text34 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text34)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text34)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.7, 0.5, 1.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text34)).Name = "Text34";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text34)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text34__GetValue);
            Text34.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text34.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text34.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text34.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text34.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text34.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text34)).Interaction = null;
            Text34.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text34.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text34.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text35 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text35)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text35)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0.5, 1.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text35)).Name = "Text35";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text35)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text35__GetValue);
            Text35.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text35.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text35.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text35.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text35.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text35.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text35)).Interaction = null;
            Text35.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text35.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text35.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text37 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text37)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text37)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.9, 0.5, 1.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text37)).Name = "Text37";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text37)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text37__GetValue);
            Text37.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text37.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text37.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text37.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text37.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text37.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text37)).Interaction = null;
            Text37.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text37.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text37.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text33 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text33)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text33)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0.5, 1.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text33)).Name = "Text33";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text33)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text33__GetValue);
            Text33.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text33.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text33.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text33.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text33.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text33.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text33)).Interaction = null;
            Text33.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text33.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text33.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text38 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text38)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text38)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0.5, 4.6, 0.5);
            ((Stimulsoft.Report.StiBase)(Text38)).Name = "Text38";
            Text38.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text38.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text38.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text38.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text38.Font = new System.Drawing.Font("Arial", 7F);
            Text38.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text38)).Interaction = null;
            Text38.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text38.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text38.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text2 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text2)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text2)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.2, 0.5, 1.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text2)).Name = "Text2";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text2)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text2__GetValue);
            Text2.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text2.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text2.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text2.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text2)).Interaction = null;
            Text2.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text2.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text2.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text3 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text3)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text3)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.5, 0.5, 1.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text3)).Name = "Text3";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text3)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text3__GetValue);
            Text3.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text3.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text3.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text3.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text3)).Interaction = null;
            Text3.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text3.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text3.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text22 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text22)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text22)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.4, 0.5, 1.7, 0.5);
            ((Stimulsoft.Report.StiBase)(Text22)).Name = "Text22";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text22)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text22__GetValue);
            Text22.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text22.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text22.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text22.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text22.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text22.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text22)).Interaction = null;
            Text22.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text22.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text22.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand2 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            ((Stimulsoft.Report.Components.StiComponent)(GroupHeaderBand2)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 4.9, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(GroupHeaderBand2)).Name = "GroupHeaderBand2";
            GroupHeaderBand2.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(GroupHeaderBand2__GetValue);
            ((Stimulsoft.Report.Components.StiContainer)(GroupHeaderBand2)).Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ((Stimulsoft.Report.Components.StiContainer)(GroupHeaderBand2)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text24 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text24)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text24)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(Text24)).Name = "Text24";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text24)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text24__GetValue);
            Text24.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text24.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text24.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text24.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text24.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text24.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text24)).Interaction = null;
            Text24.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text24.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text24.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand1 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            ((Stimulsoft.Report.Components.StiComponent)(GroupHeaderBand1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 5.8, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(GroupHeaderBand1)).Name = "GroupHeaderBand1";
            GroupHeaderBand1.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(GroupHeaderBand1__GetValue);
            ((Stimulsoft.Report.Components.StiContainer)(GroupHeaderBand1)).Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ((Stimulsoft.Report.Components.StiContainer)(GroupHeaderBand1)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text21 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text21)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text21)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(Text21)).Name = "Text21";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text21)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text21__GetValue);
            ((Stimulsoft.Report.Components.StiComponent)(Text21)).BeforePrint += new System.EventHandler(this.Text21_Conditions);
            ((Stimulsoft.Report.Components.StiSimpleText)(Text21)).TextProcess += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text21_ConditionsTextValue);
            Text21.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text21.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text21.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text21.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text21.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text21.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text21)).Interaction = null;
            Text21.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text21.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text21.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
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
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// The data band DatapreCargaValores2, the group footer with its totals and the frame primitives.
        /// </summary>
        private void InitializeComponent2()
        {
            DatapreCargaValores2 = new Stimulsoft.Report.Components.StiDataBand();
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores2)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(DatapreCargaValores2)).Name = "DatapreCargaValores2";
            DatapreCargaValores2.DataSourceName = "preCargaValores";
            DatapreCargaValores2.Sort = new string[0];
            ((Stimulsoft.Report.Components.StiContainer)(DatapreCargaValores2)).Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ((Stimulsoft.Report.Components.StiContainer)(DatapreCargaValores2)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text27 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text27)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text27)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.9, 0, 1.7, 0.5);
            ((Stimulsoft.Report.Components.StiComponent)(Text27)).BeforePrint += new System.EventHandler(this.Text27_Conditions);
            Text27.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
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
            ((Stimulsoft.Report.Components.StiText)(Text27)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, false, " ");
            Text27.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text26 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text26)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text26)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.1, 0, 1.7, 0.5);
            ((Stimulsoft.Report.Components.StiComponent)(Text26)).BeforePrint += new System.EventHandler(this.Text26_Conditions);
            Text26.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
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
            ((Stimulsoft.Report.Components.StiText)(Text26)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, false, " ");
            Text26.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DatapreCargaValores_grupo = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_grupo)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_grupo)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 1.4, 0.5);
            ((Stimulsoft.Report.StiBase)(DatapreCargaValores_grupo)).Name = "DatapreCargaValores_grupo";
            ((Stimulsoft.Report.Components.StiSimpleText)(DatapreCargaValores_grupo)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(DatapreCargaValores_grupo__GetValue);
            DatapreCargaValores_grupo.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            DatapreCargaValores_grupo.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            DatapreCargaValores_grupo.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DatapreCargaValores_grupo.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DatapreCargaValores_grupo.Font = new System.Drawing.Font("Arial", 7F);
            DatapreCargaValores_grupo.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_grupo)).Interaction = null;
            DatapreCargaValores_grupo.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            DatapreCargaValores_grupo.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            DatapreCargaValores_grupo.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DatapreCargaValores_nomgrupo = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_nomgrupo)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_nomgrupo)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0, 4.6, 0.5);
            ((Stimulsoft.Report.StiBase)(DatapreCargaValores_nomgrupo)).Name = "DatapreCargaValores_nomgrupo";
            ((Stimulsoft.Report.Components.StiSimpleText)(DatapreCargaValores_nomgrupo)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(DatapreCargaValores_nomgrupo__GetValue);
            DatapreCargaValores_nomgrupo.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            DatapreCargaValores_nomgrupo.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            DatapreCargaValores_nomgrupo.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DatapreCargaValores_nomgrupo.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DatapreCargaValores_nomgrupo.Font = new System.Drawing.Font("Arial", 7F);
            DatapreCargaValores_nomgrupo.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_nomgrupo)).Interaction = null;
            DatapreCargaValores_nomgrupo.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            DatapreCargaValores_nomgrupo.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            DatapreCargaValores_nomgrupo.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DatapreCargaValores_presupuesto = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_presupuesto)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_presupuesto)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0, 1.7, 0.5);
            DatapreCargaValores_presupuesto.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(DatapreCargaValores_presupuesto)).Name = "DatapreCargaValores_presupuesto";
            ((Stimulsoft.Report.Components.StiSimpleText)(DatapreCargaValores_presupuesto)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(DatapreCargaValores_presupuesto__GetValue);
            DatapreCargaValores_presupuesto.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            DatapreCargaValores_presupuesto.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            DatapreCargaValores_presupuesto.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DatapreCargaValores_presupuesto.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DatapreCargaValores_presupuesto.Font = new System.Drawing.Font("Arial", 7F);
            DatapreCargaValores_presupuesto.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_presupuesto)).Interaction = null;
            DatapreCargaValores_presupuesto.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            DatapreCargaValores_presupuesto.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(DatapreCargaValores_presupuesto)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            DatapreCargaValores_presupuesto.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DatapreCargaValores_real = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_real)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_real)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.7, 0, 1.7, 0.5);
            DatapreCargaValores_real.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(DatapreCargaValores_real)).Name = "DatapreCargaValores_real";
            ((Stimulsoft.Report.Components.StiSimpleText)(DatapreCargaValores_real)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(DatapreCargaValores_real__GetValue);
            DatapreCargaValores_real.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            DatapreCargaValores_real.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            DatapreCargaValores_real.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DatapreCargaValores_real.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DatapreCargaValores_real.Font = new System.Drawing.Font("Arial", 7F);
            DatapreCargaValores_real.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_real)).Interaction = null;
            DatapreCargaValores_real.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            DatapreCargaValores_real.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(DatapreCargaValores_real)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            DatapreCargaValores_real.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DatapreCargaValores_presupuestoacumulado = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_presupuestoacumulado)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_presupuestoacumulado)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0, 1.7, 0.5);
            DatapreCargaValores_presupuestoacumulado.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(DatapreCargaValores_presupuestoacumulado)).Name = "DatapreCargaValores_presupuestoacumulado";
            ((Stimulsoft.Report.Components.StiSimpleText)(DatapreCargaValores_presupuestoacumulado)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(DatapreCargaValores_presupuestoacumulado__GetValue);
            DatapreCargaValores_presupuestoacumulado.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            DatapreCargaValores_presupuestoacumulado.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            DatapreCargaValores_presupuestoacumulado.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DatapreCargaValores_presupuestoacumulado.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DatapreCargaValores_presupuestoacumulado.Font = new System.Drawing.Font("Arial", 7F);
            DatapreCargaValores_presupuestoacumulado.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_presupuestoacumulado)).Interaction = null;
            DatapreCargaValores_presupuestoacumulado.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            DatapreCargaValores_presupuestoacumulado.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(DatapreCargaValores_presupuestoacumulado)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            DatapreCargaValores_presupuestoacumulado.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DatapreCargaValores_realacumulado = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_realacumulado)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_realacumulado)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.5, 0, 1.7, 0.5);
            DatapreCargaValores_realacumulado.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(DatapreCargaValores_realacumulado)).Name = "DatapreCargaValores_realacumulado";
            ((Stimulsoft.Report.Components.StiSimpleText)(DatapreCargaValores_realacumulado)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(DatapreCargaValores_realacumulado__GetValue);
            DatapreCargaValores_realacumulado.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            DatapreCargaValores_realacumulado.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            DatapreCargaValores_realacumulado.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DatapreCargaValores_realacumulado.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DatapreCargaValores_realacumulado.Font = new System.Drawing.Font("Arial", 7F);
            DatapreCargaValores_realacumulado.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(DatapreCargaValores_realacumulado)).Interaction = null;
            DatapreCargaValores_realacumulado.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            DatapreCargaValores_realacumulado.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(DatapreCargaValores_realacumulado)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            DatapreCargaValores_realacumulado.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text16 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text16)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text16)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.1, 0, 1.7, 0.5);
            ((Stimulsoft.Report.Components.StiComponent)(Text16)).BeforePrint += new System.EventHandler(this.Text16_Conditions);
            Text16.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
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
            ((Stimulsoft.Report.Components.StiText)(Text16)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, false, " ");
            Text16.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text18 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text18)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text18)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.2, 0, 1.7, 0.5);
            Text18.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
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
            ((Stimulsoft.Report.Components.StiText)(Text18)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text18.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text20 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text20)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text20)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.9, 0, 1.7, 0.5);
            ((Stimulsoft.Report.Components.StiComponent)(Text20)).BeforePrint += new System.EventHandler(this.Text20_Conditions);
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
            ((Stimulsoft.Report.Components.StiText)(Text20)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, false, " ");
            Text20.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text25 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text25)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text25)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.4, 0, 1.7, 0.5);
            Text25.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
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
            ((Stimulsoft.Report.Components.StiText)(Text25)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text25.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            StartPointPrimitive1 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive1)).Name = "StartPointPrimitive1";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive1)).ReferenceToGuid = "rectangleprimitive1";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive1)).Interaction = null;
            EndPointPrimitive2 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive2)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive2)).Name = "EndPointPrimitive2";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive2)).ReferenceToGuid = "rectangleprimitive2";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive2)).Interaction = null;
            StartPointPrimitive3 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive3)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive3)).Name = "StartPointPrimitive3";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive3)).ReferenceToGuid = "rectangleprimitive3";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive3)).Interaction = null;
            EndPointPrimitive3 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive3)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive3)).Name = "EndPointPrimitive3";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive3)).ReferenceToGuid = "rectangleprimitive3";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive3)).Interaction = null;
            EndPointPrimitive4 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive4)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.6, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive4)).Name = "EndPointPrimitive4";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive4)).ReferenceToGuid = "rectangleprimitive4";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive4)).Interaction = null;
            StartPointPrimitive4 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive4)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive4)).Name = "StartPointPrimitive4";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive4)).ReferenceToGuid = "rectangleprimitive4";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive4)).Interaction = null;
            StartPointPrimitive5 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive5)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.1, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive5)).Name = "StartPointPrimitive5";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive5)).ReferenceToGuid = "rectangleprimitive5";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive5)).Interaction = null;
            EndPointPrimitive5 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive5)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11.1, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive5)).Name = "EndPointPrimitive5";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive5)).ReferenceToGuid = "rectangleprimitive5";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive5)).Interaction = null;
            StartPointPrimitive2 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive2)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive2)).Name = "StartPointPrimitive2";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive2)).ReferenceToGuid = "rectangleprimitive2";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive2)).Interaction = null;
            EndPointPrimitive1 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.6, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive1)).Name = "EndPointPrimitive1";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive1)).ReferenceToGuid = "rectangleprimitive1";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive1)).Interaction = null;
            StartPointPrimitive8 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive8)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.9, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive8)).Name = "StartPointPrimitive8";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive8)).ReferenceToGuid = "rectangleprimitive8";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive8)).Interaction = null;
            EndPointPrimitive8 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive8)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.9, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive8)).Name = "EndPointPrimitive8";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive8)).ReferenceToGuid = "rectangleprimitive8";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive8)).Interaction = null;
            GroupFooterBand1 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            ((Stimulsoft.Report.Components.StiComponent)(GroupFooterBand1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 7.6, 19.6, 0.6);
            ((Stimulsoft.Report.StiBase)(GroupFooterBand1)).Name = "GroupFooterBand1";
            ((Stimulsoft.Report.Components.StiContainer)(GroupFooterBand1)).Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ((Stimulsoft.Report.Components.StiContainer)(GroupFooterBand1)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text6 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text6)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text6)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 6, 0.5);
            ((Stimulsoft.Report.StiBase)(Text6)).Name = "Text6";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text6)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text6__GetValue);
            Text6.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text6.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text6.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text6.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text6.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text6)).Interaction = null;
            Text6.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text6.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text6.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text8 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text8)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text8)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6, 0, 1.7, 0.5);
            Text8.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text8)).Name = "Text8";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text8)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text8__GetValue);
            Text8.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text8.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text8.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text8.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text8.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text8.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text8)).Interaction = null;
            Text8.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text8.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text8)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text8.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text9 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text9)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text9)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0, 1.7, 0.5);
            Text9.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text9)).Name = "Text9";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text9)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text9__GetValue);
            Text9.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text9.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text9.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text9.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text9.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text9.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text9)).Interaction = null;
            Text9.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text9.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text9)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text9.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text15 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text15)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text15)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.7, 0, 1.7, 0.5);
            Text15.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text15)).Name = "Text15";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text15)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text15__GetValue);
            Text15.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text15.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text15.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text15.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text15.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text15.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text15)).Interaction = null;
            Text15.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text15.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text15)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text15.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text19 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text19)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text19)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.2, 0, 1.7, 0.5);
            Text19.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text19)).Name = "Text19";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text19)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text19__GetValue);
            Text19.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text19.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text19.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text19.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text19.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text19.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text19)).Interaction = null;
            Text19.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text19.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text19)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text19.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text17 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text17)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text17)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.5, 0, 1.7, 0.5);
            Text17.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text17)).Name = "Text17";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text17)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text17__GetValue);
            Text17.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text17.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text17.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text17.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text17.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text17.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text17)).Interaction = null;
            Text17.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text17.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text17)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text17.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text29 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(Text29)).CanGrow = true;
            ((Stimulsoft.Report.Components.StiComponent)(Text29)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.4, 0, 1.7, 0.5);
            Text29.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            ((Stimulsoft.Report.StiBase)(Text29)).Name = "Text29";
            ((Stimulsoft.Report.Components.StiSimpleText)(Text29)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(Text29__GetValue);
            Text29.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text29.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text29.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text29.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text29.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            Text29.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(Text29)).Interaction = null;
            Text29.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text29.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            ((Stimulsoft.Report.Components.StiText)(Text29)).TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text29.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            StartPointPrimitive6 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive6)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive6)).Name = "StartPointPrimitive6";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive6)).ReferenceToGuid = "rectangleprimitive6";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive6)).Interaction = null;
            EndPointPrimitive6 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive6)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.6, 0.6, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive6)).Name = "EndPointPrimitive6";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive6)).ReferenceToGuid = "rectangleprimitive6";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive6)).Interaction = null;
            StartPointPrimitive7 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive7)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive7)).Name = "StartPointPrimitive7";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive7)).ReferenceToGuid = "rectangleprimitive7";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive7)).Interaction = null;
            EndPointPrimitive7 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive7)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.6, 0.6, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive7)).Name = "EndPointPrimitive7";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive7)).ReferenceToGuid = "rectangleprimitive7";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive7)).Interaction = null;
            StartPointPrimitive9 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive9)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive9)).Name = "StartPointPrimitive9";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive9)).ReferenceToGuid = "rectangleprimitive9";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive9)).Interaction = null;
            EndPointPrimitive9 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive9)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.6, 0.6, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive9)).Name = "EndPointPrimitive9";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive9)).ReferenceToGuid = "rectangleprimitive9";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive9)).Interaction = null;
            StartPointPrimitive11 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive11)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive11)).Name = "StartPointPrimitive11";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive11)).ReferenceToGuid = "rectangleprimitive11";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive11)).Interaction = null;
            EndPointPrimitive11 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive11)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.6, 0.6, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive11)).Name = "EndPointPrimitive11";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive11)).ReferenceToGuid = "rectangleprimitive11";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive11)).Interaction = null;
            StartPointPrimitive13 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive13)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive13)).Name = "StartPointPrimitive13";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive13)).ReferenceToGuid = "rectangleprimitive13";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive13)).Interaction = null;
            EndPointPrimitive13 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive13)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.6, 0.6, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive13)).Name = "EndPointPrimitive13";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive13)).ReferenceToGuid = "rectangleprimitive13";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive13)).Interaction = null;
            StartPointPrimitive15 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive15)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive15)).Name = "StartPointPrimitive15";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive15)).ReferenceToGuid = "rectangleprimitive15";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive15)).Interaction = null;
            EndPointPrimitive15 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive15)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.6, 0.6, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive15)).Name = "EndPointPrimitive15";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive15)).ReferenceToGuid = "rectangleprimitive15";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive15)).Interaction = null;
            StartPointPrimitive17 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive17)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 0, 0);
            ((Stimulsoft.Report.StiBase)(StartPointPrimitive17)).Name = "StartPointPrimitive17";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(StartPointPrimitive17)).ReferenceToGuid = "rectangleprimitive17";
            ((Stimulsoft.Report.Components.StiComponent)(StartPointPrimitive17)).Interaction = null;
            EndPointPrimitive17 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive17)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.6, 0.6, 0, 0);
            ((Stimulsoft.Report.StiBase)(EndPointPrimitive17)).Name = "EndPointPrimitive17";
            ((Stimulsoft.Report.Components.StiPointPrimitive)(EndPointPrimitive17)).ReferenceToGuid = "rectangleprimitive17";
            ((Stimulsoft.Report.Components.StiComponent)(EndPointPrimitive17)).Interaction = null;
            RectanglePrimitive1 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive1)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive1)).Name = "RectanglePrimitive1";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive1)).Guid = "rectangleprimitive1";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive1)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive1)).Interaction = null;
            RectanglePrimitive2 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive2)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive2)).Name = "RectanglePrimitive2";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive2)).Guid = "rectangleprimitive2";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive2)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive2)).Interaction = null;
            RectanglePrimitive3 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive3)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive3)).Name = "RectanglePrimitive3";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive3)).Guid = "rectangleprimitive3";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive3)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive3)).Interaction = null;
            RectanglePrimitive4 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive4)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive4)).Name = "RectanglePrimitive4";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive4)).Guid = "rectangleprimitive4";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive4)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive4)).Interaction = null;
            RectanglePrimitive5 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive5)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive5)).Name = "RectanglePrimitive5";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive5)).Guid = "rectangleprimitive5";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive5)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive5)).Interaction = null;
            RectanglePrimitive6 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive6)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive6)).Name = "RectanglePrimitive6";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive6)).Guid = "rectangleprimitive6";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive6)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive6)).Interaction = null;
            RectanglePrimitive7 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive7)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive7)).Name = "RectanglePrimitive7";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive7)).Guid = "rectangleprimitive7";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive7)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive7)).Interaction = null;
            RectanglePrimitive9 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive9)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive9)).Name = "RectanglePrimitive9";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive9)).Guid = "rectangleprimitive9";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive9)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive9)).Interaction = null;
            RectanglePrimitive11 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive11)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive11)).Name = "RectanglePrimitive11";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive11)).Guid = "rectangleprimitive11";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive11)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive11)).Interaction = null;
            RectanglePrimitive13 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive13)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive13)).Name = "RectanglePrimitive13";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive13)).Guid = "rectangleprimitive13";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive13)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive13)).Interaction = null;
            RectanglePrimitive15 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive15)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive15)).Name = "RectanglePrimitive15";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive15)).Guid = "rectangleprimitive15";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive15)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive15)).Interaction = null;
            RectanglePrimitive17 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive17)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive17)).Name = "RectanglePrimitive17";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive17)).Guid = "rectangleprimitive17";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive17)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive17)).Interaction = null;
            RectanglePrimitive8 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive8)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.7, 19.6, 0.5);
            ((Stimulsoft.Report.StiBase)(RectanglePrimitive8)).Name = "RectanglePrimitive8";
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive8)).Guid = "rectangleprimitive8";
            ((Stimulsoft.Report.Components.StiLinePrimitive)(RectanglePrimitive8)).Color = System.Drawing.Color.Black;
            ((Stimulsoft.Report.Components.StiComponent)(RectanglePrimitive8)).Interaction = null;
            Principal_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            Principal_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            Report_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
            this.PrinterSettings = Report_PrinterSettings;
            Principal.Watermark = Principal_Watermark;
            this.InitializeComponent3();
        }
    }
}

namespace Reports
{
    using System;
    using System.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Pages and parents, band events, totals, the data sources with their columns and parameters, the database and the SqlCommand handlers.
        /// </summary>
        private void InitializeComponent3()
        {
            PageHeaderBand1.Page = Principal;
            PageHeaderBand1.Parent = Principal;
            Text5.Page = Principal;
            Text5.Parent = PageHeaderBand1;
            Text10.Page = Principal;
            Text10.Parent = PageHeaderBand1;
            Text11.Page = Principal;
            Text11.Parent = PageHeaderBand1;
            Text12.Page = Principal;
            Text12.Parent = PageHeaderBand1;
            Text13.Page = Principal;
            Text13.Parent = PageHeaderBand1;
            Text39.Page = Principal;
            Text39.Parent = PageHeaderBand1;
            Text40.Page = Principal;
            Text40.Parent = PageHeaderBand1;
            Text41.Page = Principal;
            Text41.Parent = PageHeaderBand1;
            Text42.Page = Principal;
            Text42.Parent = PageHeaderBand1;
            Text43.Page = Principal;
            Text43.Parent = PageHeaderBand1;
            Text4.Page = Principal;
            Text4.Parent = PageHeaderBand1;
            Text14.Page = Principal;
            Text14.Parent = PageHeaderBand1;
            Text1.Page = Principal;
            Text1.Parent = PageHeaderBand1;
            Text28.Page = Principal;
            Text28.Parent = PageHeaderBand1;
            Text7.Page = Principal;
            Text7.Parent = PageHeaderBand1;
            Text23.Page = Principal;
            Text23.Parent = PageHeaderBand1;
            HorizontalLinePrimitive1.Page = Principal;
            HorizontalLinePrimitive1.Parent = PageHeaderBand1;
            PageFooterBand1.Page = Principal;
            PageFooterBand1.Parent = Principal;
            HeaderBand1.Page = Principal;
            HeaderBand1.Parent = Principal;
            Text30.Page = Principal;
            Text30.Parent = HeaderBand1;
            Text31.Page = Principal;
            Text31.Parent = HeaderBand1;
            Text48.Page = Principal;
            Text48.Parent = HeaderBand1;
            Text32.Page = Principal;
            Text32.Parent = HeaderBand1;
            Text34.Page = Principal;
            Text34.Parent = HeaderBand1;
            Text35.Page = Principal;
            Text35.Parent = HeaderBand1;
            Text37.Page = Principal;
            Text37.Parent = HeaderBand1;
            Text33.Page = Principal;
            Text33.Parent = HeaderBand1;
            Text38.Page = Principal;
            Text38.Parent = HeaderBand1;
            Text2.Page = Principal;
            Text2.Parent = HeaderBand1;
            Text3.Page = Principal;
            Text3.Parent = HeaderBand1;
            Text22.Page = Principal;
            Text22.Parent = HeaderBand1;
            GroupHeaderBand2.Page = Principal;
            GroupHeaderBand2.Parent = Principal;
            Text24.Page = Principal;
            Text24.Parent = GroupHeaderBand2;
            GroupHeaderBand1.Page = Principal;
            GroupHeaderBand1.Parent = Principal;
            Text21.Page = Principal;
            Text21.Parent = GroupHeaderBand1;
            DatapreCargaValores2.Page = Principal;
            DatapreCargaValores2.Parent = Principal;
            Text27.Page = Principal;
            Text27.Parent = DatapreCargaValores2;
            Text26.Page = Principal;
            Text26.Parent = DatapreCargaValores2;
            DatapreCargaValores_grupo.Page = Principal;
            DatapreCargaValores_grupo.Parent = DatapreCargaValores2;
            DatapreCargaValores_nomgrupo.Page = Principal;
            DatapreCargaValores_nomgrupo.Parent = DatapreCargaValores2;
            DatapreCargaValores_presupuesto.Page = Principal;
            DatapreCargaValores_presupuesto.Parent = DatapreCargaValores2;
            DatapreCargaValores_real.Page = Principal;
            DatapreCargaValores_real.Parent = DatapreCargaValores2;
            DatapreCargaValores_presupuestoacumulado.Page = Principal;
            DatapreCargaValores_presupuestoacumulado.Parent = DatapreCargaValores2;
            DatapreCargaValores_realacumulado.Page = Principal;
            DatapreCargaValores_realacumulado.Parent = DatapreCargaValores2;
            Text16.Page = Principal;
            Text16.Parent = DatapreCargaValores2;
            Text18.Page = Principal;
            Text18.Parent = DatapreCargaValores2;
            Text20.Page = Principal;
            Text20.Parent = DatapreCargaValores2;
            Text25.Page = Principal;
            Text25.Parent = DatapreCargaValores2;
            StartPointPrimitive1.Page = Principal;
            StartPointPrimitive1.Parent = DatapreCargaValores2;
            EndPointPrimitive2.Page = Principal;
            EndPointPrimitive2.Parent = DatapreCargaValores2;
            StartPointPrimitive3.Page = Principal;
            StartPointPrimitive3.Parent = DatapreCargaValores2;
            EndPointPrimitive3.Page = Principal;
            EndPointPrimitive3.Parent = DatapreCargaValores2;
            EndPointPrimitive4.Page = Principal;
            EndPointPrimitive4.Parent = DatapreCargaValores2;
            StartPointPrimitive4.Page = Principal;
            StartPointPrimitive4.Parent = DatapreCargaValores2;
            StartPointPrimitive5.Page = Principal;
            StartPointPrimitive5.Parent = DatapreCargaValores2;
            EndPointPrimitive5.Page = Principal;
            EndPointPrimitive5.Parent = DatapreCargaValores2;
            StartPointPrimitive2.Page = Principal;
            StartPointPrimitive2.Parent = DatapreCargaValores2;
            EndPointPrimitive1.Page = Principal;
            EndPointPrimitive1.Parent = DatapreCargaValores2;
            StartPointPrimitive8.Page = Principal;
            StartPointPrimitive8.Parent = DatapreCargaValores2;
            EndPointPrimitive8.Page = Principal;
            EndPointPrimitive8.Parent = DatapreCargaValores2;
            GroupFooterBand1.Page = Principal;
            GroupFooterBand1.Parent = Principal;
            Text6.Page = Principal;
            Text6.Parent = GroupFooterBand1;
            Text8.Page = Principal;
            Text8.Parent = GroupFooterBand1;
            Text9.Page = Principal;
            Text9.Parent = GroupFooterBand1;
            Text15.Page = Principal;
            Text15.Parent = GroupFooterBand1;
            Text19.Page = Principal;
            Text19.Parent = GroupFooterBand1;
            Text17.Page = Principal;
            Text17.Parent = GroupFooterBand1;
            Text29.Page = Principal;
            Text29.Parent = GroupFooterBand1;
            StartPointPrimitive6.Page = Principal;
            StartPointPrimitive6.Parent = GroupFooterBand1;
            EndPointPrimitive6.Page = Principal;
            EndPointPrimitive6.Parent = GroupFooterBand1;
            StartPointPrimitive7.Page = Principal;
            StartPointPrimitive7.Parent = GroupFooterBand1;
            EndPointPrimitive7.Page = Principal;
            EndPointPrimitive7.Parent = GroupFooterBand1;
            StartPointPrimitive9.Page = Principal;
            StartPointPrimitive9.Parent = GroupFooterBand1;
            EndPointPrimitive9.Page = Principal;
            EndPointPrimitive9.Parent = GroupFooterBand1;
            StartPointPrimitive11.Page = Principal;
            StartPointPrimitive11.Parent = GroupFooterBand1;
            EndPointPrimitive11.Page = Principal;
            EndPointPrimitive11.Parent = GroupFooterBand1;
            StartPointPrimitive13.Page = Principal;
            StartPointPrimitive13.Parent = GroupFooterBand1;
            EndPointPrimitive13.Page = Principal;
            EndPointPrimitive13.Parent = GroupFooterBand1;
            StartPointPrimitive15.Page = Principal;
            StartPointPrimitive15.Parent = GroupFooterBand1;
            EndPointPrimitive15.Page = Principal;
            EndPointPrimitive15.Parent = GroupFooterBand1;
            StartPointPrimitive17.Page = Principal;
            StartPointPrimitive17.Parent = GroupFooterBand1;
            EndPointPrimitive17.Page = Principal;
            EndPointPrimitive17.Parent = GroupFooterBand1;
            RectanglePrimitive1.Page = Principal;
            RectanglePrimitive1.Parent = Principal;
            RectanglePrimitive2.Page = Principal;
            RectanglePrimitive2.Parent = Principal;
            RectanglePrimitive3.Page = Principal;
            RectanglePrimitive3.Parent = Principal;
            RectanglePrimitive4.Page = Principal;
            RectanglePrimitive4.Parent = Principal;
            RectanglePrimitive5.Page = Principal;
            RectanglePrimitive5.Parent = Principal;
            RectanglePrimitive6.Page = Principal;
            RectanglePrimitive6.Parent = Principal;
            RectanglePrimitive7.Page = Principal;
            RectanglePrimitive7.Parent = Principal;
            RectanglePrimitive9.Page = Principal;
            RectanglePrimitive9.Parent = Principal;
            RectanglePrimitive11.Page = Principal;
            RectanglePrimitive11.Parent = Principal;
            RectanglePrimitive13.Page = Principal;
            RectanglePrimitive13.Parent = Principal;
            RectanglePrimitive15.Page = Principal;
            RectanglePrimitive15.Parent = Principal;
            RectanglePrimitive17.Page = Principal;
            RectanglePrimitive17.Parent = Principal;
            RectanglePrimitive8.Page = Principal;
            RectanglePrimitive8.Parent = Principal;
            this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            this.DatapreCargaValores2.Rendering += new System.EventHandler(this.DatapreCargaValores2__Rendering);
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            this.AggregateFunctions = new object[] {
                    this.Text8_Sum,
                    this.Text9_Sum1,
                    this.Text9_Sum2,
                    this.Text9_Sum3,
                    this.Text9_Sum4,
                    this.Text9_Sum5,
                    this.Text9_Sum6,
                    this.Text9_Sum7,
                    this.Text9_Sum8,
                    this.Text9_Sum9,
                    this.Text9_Sum10,
                    this.Text9_Sum11,
                    this.Text9_Sum12,
                    this.Text9_Sum13,
                    this.Text15_Sum,
                    this.Text17_Sum1,
                    this.Text17_Sum2,
                    this.Text17_Sum3,
                    this.Text17_Sum4,
                    this.Text17_Sum5,
                    this.Text17_Sum6,
                    this.Text17_Sum7,
                    this.Text17_Sum8,
                    this.Text17_Sum9,
                    this.Text17_Sum10,
                    this.Text17_Sum11,
                    this.Text17_Sum12,
                    this.Text17_Sum13,
                    this.Text29_Sum1,
                    this.Text29_Sum2,
                    this.Text19_Sum1,
                    this.Text19_Sum2};
            this.PageHeaderBand1.Components.Clear();
            this.PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text5,
                    this.Text10,
                    this.Text11,
                    this.Text12,
                    this.Text13,
                    this.Text39,
                    this.Text40,
                    this.Text41,
                    this.Text42,
                    this.Text43,
                    this.Text4,
                    this.Text14,
                    this.Text1,
                    this.Text28,
                    this.Text7,
                    this.Text23,
                    this.HorizontalLinePrimitive1});
            this.PageFooterBand1.Components.Clear();
            this.HeaderBand1.Components.Clear();
            this.HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text30,
                    this.Text31,
                    this.Text48,
                    this.Text32,
                    this.Text34,
                    this.Text35,
                    this.Text37,
                    this.Text33,
                    this.Text38,
                    this.Text2,
                    this.Text3,
                    this.Text22});
            this.GroupHeaderBand2.Components.Clear();
            this.GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text24});
            this.GroupHeaderBand1.Components.Clear();
            this.GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text21});
            this.DatapreCargaValores2.Components.Clear();
            this.DatapreCargaValores2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text27,
                    this.Text26,
                    this.DatapreCargaValores_grupo,
                    this.DatapreCargaValores_nomgrupo,
                    this.DatapreCargaValores_presupuesto,
                    this.DatapreCargaValores_real,
                    this.DatapreCargaValores_presupuestoacumulado,
                    this.DatapreCargaValores_realacumulado,
                    this.Text16,
                    this.Text18,
                    this.Text20,
                    this.Text25,
                    this.StartPointPrimitive1,
                    this.EndPointPrimitive2,
                    this.StartPointPrimitive3,
                    this.EndPointPrimitive3,
                    this.EndPointPrimitive4,
                    this.StartPointPrimitive4,
                    this.StartPointPrimitive5,
                    this.EndPointPrimitive5,
                    this.StartPointPrimitive2,
                    this.EndPointPrimitive1,
                    this.StartPointPrimitive8,
                    this.EndPointPrimitive8});
            this.GroupFooterBand1.Components.Clear();
            this.GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text6,
                    this.Text8,
                    this.Text9,
                    this.Text15,
                    this.Text19,
                    this.Text17,
                    this.Text29,
                    this.StartPointPrimitive6,
                    this.EndPointPrimitive6,
                    this.StartPointPrimitive7,
                    this.EndPointPrimitive7,
                    this.StartPointPrimitive9,
                    this.EndPointPrimitive9,
                    this.StartPointPrimitive11,
                    this.EndPointPrimitive11,
                    this.StartPointPrimitive13,
                    this.EndPointPrimitive13,
                    this.StartPointPrimitive15,
                    this.EndPointPrimitive15,
                    this.StartPointPrimitive17,
                    this.EndPointPrimitive17});
            this.Principal.Components.Clear();
            this.Principal.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.PageHeaderBand1,
                    this.PageFooterBand1,
                    this.HeaderBand1,
                    this.GroupHeaderBand2,
                    this.GroupHeaderBand1,
                    this.DatapreCargaValores2,
                    this.GroupFooterBand1,
                    this.RectanglePrimitive1,
                    this.RectanglePrimitive2,
                    this.RectanglePrimitive3,
                    this.RectanglePrimitive4,
                    this.RectanglePrimitive5,
                    this.RectanglePrimitive6,
                    this.RectanglePrimitive7,
                    this.RectanglePrimitive9,
                    this.RectanglePrimitive11,
                    this.RectanglePrimitive13,
                    this.RectanglePrimitive15,
                    this.RectanglePrimitive17,
                    this.RectanglePrimitive8});
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                    this.Principal});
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
                new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("imagen1", "imagen1", "imagen1", typeof(byte[])),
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
                new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string))});
            this.Dictionary.DataSources.Add(this.sp_Registro_Sel);
            this.DatosUnidadIni.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.Dictionary.DataSources.Add(this.DatosUnidadIni);
            this.DatosUnidadFin.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.Dictionary.DataSources.Add(this.DatosUnidadFin);
            this.UnidadesNegocio.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.Dictionary.DataSources.Add(this.UnidadesNegocio);
            this.priSucursales.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("codsuc", "codsuc", "codsuc", typeof(long)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nomsuc", "nomsuc", "nomsuc", typeof(string))});
            this.Dictionary.DataSources.Add(this.priSucursales);
            this.preCargaValores.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("grupo", "grupo", "grupo", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("item", "item", "item", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("enepres", "enepres", "enepres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("unineg", "unineg", "unineg", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("enereal", "enereal", "enereal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("febpres", "febpres", "febpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("febreal", "febreal", "febreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("marpres", "marpres", "marpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("marreal", "marreal", "marreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("abrpres", "abrpres", "abrpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("abrreal", "abrreal", "abrreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("maypres", "maypres", "maypres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("mayreal", "mayreal", "mayreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("junpres", "junpres", "junpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("junreal", "junreal", "junreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("julpres", "julpres", "julpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("julreal", "julreal", "julreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("agopres", "agopres", "agopres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("agoreal", "agoreal", "agoreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("seppres", "seppres", "seppres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("sepreal", "sepreal", "sepreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("octpres", "octpres", "octpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("octreal", "octreal", "octreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("novpres", "novpres", "novpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("novreal", "novreal", "novreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("dicpres", "dicpres", "dicpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("dicreal", "dicreal", "dicreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nom_item", "nom_item", "nom_item", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nom_unineg", "nom_unineg", "nom_unineg", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("presupuesto", "presupuesto", "presupuesto", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("real", "real", "real", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("desc_cuenta", "desc_cuenta", "desc_cuenta", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nomgrupo", "nomgrupo", "nomgrupo", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("presupuestoacumulado", "presupuestoacumulado", "presupuestoacumulado", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("realacumulado", "realacumulado", "realacumulado", typeof(decimal))});
            this.preCargaValores.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                new Stimulsoft.Report.Dictionary.StiDataParameter("@periodo", 8, 0),
                new Stimulsoft.Report.Dictionary.StiDataParameter("@item", 8, 0),
                new Stimulsoft.Report.Dictionary.StiDataParameter("@unineg", 8, 0)});
            this.Dictionary.DataSources.Add(this.preCargaValores);
            this.preCargaValores.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            this.DatosSucursal.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("codsuc", "codsuc", "codsuc", typeof(long)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nomsuc", "nomsuc", "nomsuc", typeof(string))});
            this.Dictionary.DataSources.Add(this.DatosSucursal);
            this.Items.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("codigo", "codigo", "codigo", typeof(int))});
            this.Dictionary.DataSources.Add(this.Items);
            this.Grupos.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("codigo", "codigo", "codigo", typeof(int))});
            this.Dictionary.DataSources.Add(this.Grupos);
            this.Meses.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("idmes", "idmes", "idmes", typeof(long)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(string))});
            this.Dictionary.DataSources.Add(this.Meses);
            this.GrupoiNFO.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("codigo", "codigo", "codigo", typeof(int))});
            this.Dictionary.DataSources.Add(this.GrupoiNFO);
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("CONECCIONAPRIXUS", "CONECCIONAPRIXUS", "Initial Catalog=PELDAREX_7;Integrated Security=False;Data Source=reports-db.example,47945;Persist Security Info=False", false));
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            this.DatosUnidadIni.Connecting += new System.EventHandler(this.GetDatosUnidadIni_SqlCommand);
            this.DatosUnidadFin.Connecting += new System.EventHandler(this.GetDatosUnidadFin_SqlCommand);
            this.UnidadesNegocio.Connecting += new System.EventHandler(this.GetUnidadesNegocio_SqlCommand);
            this.priSucursales.Connecting += new System.EventHandler(this.GetpriSucursales_SqlCommand);
            this.preCargaValores.Connecting += new System.EventHandler(this.GetpreCargaValores_SqlCommand);
            this.DatosSucursal.Connecting += new System.EventHandler(this.GetDatosSucursal_SqlCommand);
            this.Items.Connecting += new System.EventHandler(this.GetItems_SqlCommand);
            this.Grupos.Connecting += new System.EventHandler(this.GetGrupos_SqlCommand);
            this.Meses.Connecting += new System.EventHandler(this.GetMeses_SqlCommand);
            this.GrupoiNFO.Connecting += new System.EventHandler(this.GetGrupoiNFO_SqlCommand);
            
        }
    }
}
