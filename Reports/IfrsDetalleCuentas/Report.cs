/*
 * Builds a report that prints rows of the sp_conIfrsDetalleGrupo procedure in three blocks, split
 * by the row's tipo value: tipo 1 rows as accounts, tipo 2 rows under an IFRS group header, and
 * tipo 3 rows as group totals. A header of company name, date and group title sits above the
 * blocks, and a page-number footer sits below. The caller sets variables such as periodo, mes,
 * tipo, codigo and cla before rendering. Each data source's Connecting handler then turns those
 * values into SQL text, so any change made after the sources connect is not sent.
 * InitializeComponent creates the variables and components, and InitializeComponent2 wires them
 * into bands, the page, the data sources and the connection. During rendering the engine calls the
 * GetFilter handlers for each row and the GetValue handlers for each cell, and EndRender finishes
 * the page numbers.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using Stimulsoft.Base;
using Stimulsoft.Report;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Components;

namespace Reports
{
    /// <summary>
    /// Report class for the IFRS group detail. It shows a page with an account block, an
    /// IFRS-grouped block and a group-totals block, all fed by the sp_conIfrsDetalleGrupo data
    /// source.
    /// </summary>
    public class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Builds the whole component tree when the report is constructed, so a new instance can
        /// render as soon as its variables are assigned. No data is read here.
        /// </summary>
        public Report()
        {
            // Every handler below reads fields such as Text73, Text64 or sp_conIfrsDetalleGrupo.
            // Those fields stay null until this call assigns them.
            this.InitializeComponent();
        }

        #region StiReport Designer generated code - do not modify

        /// <summary>
        /// Builds the whole report tree by hand: variables, bands, text boxes, data sources and the
        /// database. The work is split with InitializeComponent2, which must run last because it
        /// attaches children to bands and bands to the page.
        /// </summary>
        private void InitializeComponent()
        {
            this.TablaGrupo = new TablaGrupoDataSource();
            this.sp_conIfrsDetalleGrupo = new sp_conIfrsDetalleGrupoDataSource();
            this.sp_Registro_Sel = new sp_Registro_SelDataSource();
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "FECINI", "Desde", "", typeof(System.DateTime), "1/1/1900 7:31:37 PM", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "FECFIN", "Hasta", "", typeof(System.DateTime), "Today", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Expression, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "CTAINI", "Cuenta Inicial", "", typeof(System.String), "110511", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "CTAFIN", "Cuenta Final", "", typeof(System.String), "110511", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RUTINI", "Rut Inicial", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "RUTFIN", "Rut Final", "", typeof(System.Int32), "999999999", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("Parametros", "", "", "", typeof(System.String), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("Parametros", "RutEmpresa", "RutEmpresa", "", typeof(System.String), "76377910", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Condicion", "Condicion", "", typeof(System.Int32), "2", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "SoloSaldo", "Solo con Saldo", "", typeof(System.Boolean), "true", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Saldoenlinea", "Saldoenlinea", "", typeof(System.Decimal), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "UNINEGINI", "UNINEGINI", "", typeof(System.Int32), "-1", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "descunineg", "descunineg", "", typeof(System.String), "", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "Resumen", "Resumen", "", typeof(System.Int32), "1", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "codigo", "codigo", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "tipo", "tipo", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "periodo", "periodo", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "mes", "mes", "", typeof(System.Int32), "0", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.Dictionary.Variables.Add(new Stimulsoft.Report.Dictionary.StiVariable("", "cla", "cla", "", typeof(System.Int32), "1", false, Stimulsoft.Report.Dictionary.StiVariableInitBy.Value, false));
            this.NeedsCompiling = false;
            this.FECINI = this.ParseDateTime("1/1/1900 7:31:37 PM");
            this.FECFIN = this.Today;
            this.CTAINI = "110511";
            this.CTAFIN = "110511";
            this.RUTINI = 0;
            this.RUTFIN = 999999999;
            this.RutEmpresa = "76377910";
            this.Condicion = 2;
            this.SoloSaldo = true;
            this.Saldoenlinea = 0m;
            this.UNINEGINI = -1;
            this.descunineg = "";
            this.Resumen = 1;
            this.codigo = 0;
            this.tipo = 0;
            this.periodo = 0;
            this.mes = 0;
            this.cla = 1;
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
            this.ReportChanged = new System.DateTime(2015, 9, 16, 10, 45, 34, 2);
            this.ReportCreated = new System.DateTime(2013, 2, 14, 14, 24, 58, 0);
            this.ReportFile = "C:\\Users\\usuario\\Documents\\Visual Studio 2010\\Projects_Team\\Contabilidad\\Con" +
                "tabilidad\\bin\\Debug\\Informes\\IfrsDetalleCuentas.mrt";
            this.ReportGuid = "e749b5d51b0049a6a2be0e447bcb0359";
            this.ReportName = "Report";
            this.ReportUnit = Stimulsoft.Report.StiReportUnitType.Centimeters;
            this.ReportVersion = "2012.3.1500";
            this.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.CSharp;
            PorRut = new Stimulsoft.Report.Components.StiPage();
            PorRut.Guid = "a9b375a851bc46d6949affe3ea0269e6";
            PorRut.Name = "PorRut";
            PorRut.PageHeight = 27.9;
            PorRut.PageWidth = 21.6;
            PorRut.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            PorRut.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 2, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PorRut.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            PageHeaderBand1 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            PageHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.4, 20.6, 1.6);
            PageHeaderBand1.Name = "PageHeaderBand1";
            PageHeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PageHeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text6 = new Stimulsoft.Report.Components.StiText();
            Text6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(13.8, 0, 6.8, 0.4);
            Text6.Guid = "9efbc5b636094d33886bc2e9f7ca51da";
            Text6.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text6.Name = "Text6";
            Text6.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text6__GetValue);
            Text6.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text6.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text6.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
            Text6.Indicator = null;
            Text6.Interaction = null;
            Text6.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text6.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(183)), ((System.Byte)(117)), ((System.Byte)(64))));
            Text6.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text73 = new Stimulsoft.Report.Components.StiText();
            Text73.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.2, 0.4, 5.4, 0.4);
            Text73.Guid = "a52236983ea94586914131cdbca32233";
            Text73.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text73.Name = "Text73";
            Text73.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text73__GetValue);
            Text73.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text73.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text73.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text73.Font = new System.Drawing.Font("Arial", 9F);
            Text73.Indicator = null;
            Text73.Interaction = null;
            Text73.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text73.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(102)), ((System.Byte)(77)), ((System.Byte)(38))));
            Text73.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("D", " ");
            Text73.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text2 = new Stimulsoft.Report.Components.StiText();
            Text2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.8, 20.4, 0.4);
            Text2.Guid = "254f6d08a68e43f4bc0e62038797351f";
            Text2.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text2.Name = "Text2";
            Text2.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text2__GetValue);
            Text2.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text2.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
            Text2.Indicator = null;
            Text2.Interaction = null;
            Text2.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text2.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(183)), ((System.Byte)(117)), ((System.Byte)(64))));
            Text2.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            PageHeaderBand1.Guid = null;
            PageHeaderBand1.Interaction = null;
            PageFooterBand1 = new Stimulsoft.Report.Components.StiPageFooterBand();
            PageFooterBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 26.3, 20.6, 0.6);
            PageFooterBand1.Name = "PageFooterBand1";
            PageFooterBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            PageFooterBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text64 = new Stimulsoft.Report.Components.StiText();
            Text64.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.2, 0.1, 4.2, 0.4);
            Text64.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text64.Name = "Text64";
            Text64.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text64__GetValue);
            Text64.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text64.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Transparent, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text64.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text64.Font = new System.Drawing.Font("Arial", 8F);
            Text64.Guid = null;
            Text64.Indicator = null;
            Text64.Interaction = null;
            Text64.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text64.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text64.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            PageFooterBand1.Guid = null;
            PageFooterBand1.Interaction = null;
            HeaderBand2 = new Stimulsoft.Report.Components.StiHeaderBand();
            HeaderBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.8, 20.6, 1.4);
            HeaderBand2.Guid = "d5f372bca99f43fe8c85a047c0a18d88";
            HeaderBand2.Name = "HeaderBand2";
            HeaderBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            HeaderBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text28 = new Stimulsoft.Report.Components.StiText();
            Text28.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.49, 1.4, 0.6);
            Text28.Guid = "4b2d503e500c41bfb52274d66b509b39";
            Text28.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text28.Name = "Text28";
            Text28.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text28__GetValue);
            Text28.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text28.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text28.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text28.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text28.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text28.Indicator = null;
            Text28.Interaction = null;
            Text28.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text28.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text28.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text30 = new Stimulsoft.Report.Components.StiText();
            Text30.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.4, 0.49, 2, 0.6);
            Text30.Guid = "2c953b0f4fce435f93c7aa7f65ea15ec";
            Text30.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text30.Name = "Text30";
            Text30.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text30__GetValue);
            Text30.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text30.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text30.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text30.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text30.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text30.Indicator = null;
            Text30.Interaction = null;
            Text30.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text30.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text30.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text31 = new Stimulsoft.Report.Components.StiText();
            Text31.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0.49, 11.4, 0.6);
            Text31.Guid = "8d91887f5e754648b5381df9ade39791";
            Text31.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text31.Name = "Text31";
            Text31.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text31__GetValue);
            Text31.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text31.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text31.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text31.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text31.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text31.Indicator = null;
            Text31.Interaction = null;
            Text31.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text31.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text31.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text32 = new Stimulsoft.Report.Components.StiText();
            Text32.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(18.4, 0.49, 2, 0.6);
            Text32.Guid = "0fb8c5e764a64a5ab6918223ea1fc08a";
            Text32.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text32.Name = "Text32";
            Text32.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text32__GetValue);
            Text32.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text32.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text32.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text32.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text32.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text32.Indicator = null;
            Text32.Interaction = null;
            Text32.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text32.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text32.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text38 = new Stimulsoft.Report.Components.StiText();
            Text38.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.8, 0.49, 1.6, 0.6);
            Text38.Guid = "258facf1ae06451896063eb0872563f8";
            Text38.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text38.Name = "Text38";
            Text38.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text38__GetValue);
            Text38.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text38.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text38.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text38.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text38.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text38.Indicator = null;
            Text38.Interaction = null;
            Text38.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text38.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text38.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text39 = new Stimulsoft.Report.Components.StiText();
            Text39.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0.49, 2, 0.6);
            Text39.Guid = "4633769dc582422eace0d729d023ff1b";
            Text39.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text39.Name = "Text39";
            Text39.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text39__GetValue);
            Text39.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text39.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text39.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text39.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text39.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text39.Indicator = null;
            Text39.Interaction = null;
            Text39.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text39.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text39.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text53 = new Stimulsoft.Report.Components.StiText();
            Text53.CanGrow = true;
            Text53.CanShrink = true;
            Text53.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 20.6, 0.4);
            Text53.Guid = "9c0e4adfa0c34986a27285ab0ed3f78d";
            Text53.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text53.Name = "Text53";
            Text53.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text53__GetValue);
            Text53.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text53.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text53.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text53.Font = new System.Drawing.Font("Arial", 8F);
            Text53.Indicator = null;
            Text53.Interaction = null;
            Text53.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text53.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text53.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            HeaderBand2.Interaction = null;
            Datasp_conAnalisisCtaCte = new Stimulsoft.Report.Components.StiDataBand();
            Datasp_conAnalisisCtaCte.CanShrink = true;
            Datasp_conAnalisisCtaCte.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 5, 20.6, 0.6);
            Datasp_conAnalisisCtaCte.DataSourceName = "sp_conIfrsDetalleGrupo";
            Datasp_conAnalisisCtaCte.Name = "Datasp_conAnalisisCtaCte";
            Datasp_conAnalisisCtaCte.PrintIfDetailEmpty = true;
            Datasp_conAnalisisCtaCte.Sort = new string[] {
                "ASC",
                "tipo_docto",
                "ASC",
                "num_docto"};
            Datasp_conAnalisisCtaCte.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte.BusinessObjectGuid = null;
            Datasp_conAnalisisCtaCte_fecha = new Stimulsoft.Report.Components.StiText();
            Datasp_conAnalisisCtaCte_fecha.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 1.4, 0.4);
            Datasp_conAnalisisCtaCte_fecha.Name = "Datasp_conAnalisisCtaCte_fecha";
            Datasp_conAnalisisCtaCte_fecha.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Datasp_conAnalisisCtaCte_fecha__GetValue);
            Datasp_conAnalisisCtaCte_fecha.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Datasp_conAnalisisCtaCte_fecha.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Datasp_conAnalisisCtaCte_fecha.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte_fecha.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte_fecha.Font = new System.Drawing.Font("Arial", 7F);
            Datasp_conAnalisisCtaCte_fecha.Guid = null;
            Datasp_conAnalisisCtaCte_fecha.Indicator = null;
            Datasp_conAnalisisCtaCte_fecha.Interaction = null;
            Datasp_conAnalisisCtaCte_fecha.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Datasp_conAnalisisCtaCte_fecha.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Datasp_conAnalisisCtaCte_fecha.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_conAnalisisCtaCte_numero = new Stimulsoft.Report.Components.StiText();
            Datasp_conAnalisisCtaCte_numero.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0, 11.2, 0.4);
            Datasp_conAnalisisCtaCte_numero.Name = "Datasp_conAnalisisCtaCte_numero";
            Datasp_conAnalisisCtaCte_numero.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Datasp_conAnalisisCtaCte_numero__GetValue);
            Datasp_conAnalisisCtaCte_numero.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Datasp_conAnalisisCtaCte_numero.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Datasp_conAnalisisCtaCte_numero.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte_numero.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte_numero.Font = new System.Drawing.Font("Arial", 7F);
            Datasp_conAnalisisCtaCte_numero.Guid = null;
            Datasp_conAnalisisCtaCte_numero.Indicator = null;
            Datasp_conAnalisisCtaCte_numero_Interaction = new Stimulsoft.Report.Components.StiInteraction();
            Datasp_conAnalisisCtaCte_numero_Interaction.DrillDownEnabled = true;
            Datasp_conAnalisisCtaCte_numero_Interaction.DrillDownPageGuid = null;
            Datasp_conAnalisisCtaCte_numero.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Datasp_conAnalisisCtaCte_numero.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Datasp_conAnalisisCtaCte_numero.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_conAnalisisCtaCte_debe = new Stimulsoft.Report.Components.StiText();
            Datasp_conAnalisisCtaCte_debe.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0, 1.6, 0.4);
            Datasp_conAnalisisCtaCte_debe.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Datasp_conAnalisisCtaCte_debe.Name = "Datasp_conAnalisisCtaCte_debe";
            Datasp_conAnalisisCtaCte_debe.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Datasp_conAnalisisCtaCte_debe__GetValue);
            Datasp_conAnalisisCtaCte_debe.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Datasp_conAnalisisCtaCte_debe.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Datasp_conAnalisisCtaCte_debe.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte_debe.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte_debe.Font = new System.Drawing.Font("Arial", 7F);
            Datasp_conAnalisisCtaCte_debe.Guid = null;
            Datasp_conAnalisisCtaCte_debe.Indicator = null;
            Datasp_conAnalisisCtaCte_debe.Interaction = null;
            Datasp_conAnalisisCtaCte_debe.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Datasp_conAnalisisCtaCte_debe.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Datasp_conAnalisisCtaCte_debe.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Datasp_conAnalisisCtaCte_debe.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_conAnalisisCtaCte_haber = new Stimulsoft.Report.Components.StiText();
            Datasp_conAnalisisCtaCte_haber.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.4, 0, 2, 0.4);
            Datasp_conAnalisisCtaCte_haber.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Datasp_conAnalisisCtaCte_haber.Name = "Datasp_conAnalisisCtaCte_haber";
            Datasp_conAnalisisCtaCte_haber.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Datasp_conAnalisisCtaCte_haber__GetValue);
            Datasp_conAnalisisCtaCte_haber.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Datasp_conAnalisisCtaCte_haber.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Datasp_conAnalisisCtaCte_haber.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Datasp_conAnalisisCtaCte_haber.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Datasp_conAnalisisCtaCte_haber.Font = new System.Drawing.Font("Arial", 7F);
            Datasp_conAnalisisCtaCte_haber.Guid = null;
            Datasp_conAnalisisCtaCte_haber.Indicator = null;
            Datasp_conAnalisisCtaCte_haber.Interaction = null;
            Datasp_conAnalisisCtaCte_haber.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Datasp_conAnalisisCtaCte_haber.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Datasp_conAnalisisCtaCte_haber.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Datasp_conAnalisisCtaCte_haber.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text13 = new Stimulsoft.Report.Components.StiText();
            Text13.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.4, 0, 2, 0.4);
            Text13.Guid = "af3a669d53c34d03917fdb0ccdd17dd7";
            Text13.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text13.Name = "Text13";
            Text13.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text13__GetValue);
            Text13.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text13.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text13.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text13.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text13.Font = new System.Drawing.Font("Arial", 7F);
            Text13.Indicator = null;
            Text13.Interaction = null;
            Text13.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text13.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text13.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text13.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text14 = new Stimulsoft.Report.Components.StiText();
            Text14.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(18.4, 0, 2, 0.4);
            Text14.Guid = "e4bc3b97cd6f4af6a05933f33154437b";
            Text14.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text14.Name = "Text14";
            Text14.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text14__GetValue);
            Text14.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text14.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text14.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text14.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text14.Font = new System.Drawing.Font("Arial", 7F);
            Text14.Indicator = null;
            Text14.Interaction = null;
            Text14.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text14.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text14.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text14.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Datasp_conAnalisisCtaCte.DataRelationName = null;
            Datasp_conAnalisisCtaCte.Guid = null;
            Datasp_conAnalisisCtaCte.Interaction = null;
            Datasp_conAnalisisCtaCte.MasterComponent = null;
            HeaderBand1 = new Stimulsoft.Report.Components.StiHeaderBand();
            HeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 6.4, 20.6, 1.4);
            HeaderBand1.Name = "HeaderBand1";
            HeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            HeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text26 = new Stimulsoft.Report.Components.StiText();
            Text26.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.2, 20.6, 0.6);
            Text26.Guid = "18023c3622bb49038424d8259d39e47a";
            Text26.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text26.Name = "Text26";
            Text26.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text26__GetValue);
            Text26.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text26.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text26.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text26.Font = new System.Drawing.Font("Arial", 8F);
            Text26.Indicator = null;
            Text26.Interaction = null;
            Text26.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text26.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text26.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text1 = new Stimulsoft.Report.Components.StiText();
            Text1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.6, 1.4, 0.6);
            Text1.Guid = "e92a2c9629f04a67865b5d966b8c8771";
            Text1.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text1.Name = "Text1";
            Text1.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text1__GetValue);
            Text1.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text1.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text1.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text1.Indicator = null;
            Text1.Interaction = null;
            Text1.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text1.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text1.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text8 = new Stimulsoft.Report.Components.StiText();
            Text8.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.4, 0.6, 2, 0.6);
            Text8.Guid = "2d7cd98811ff4678868836b0ceb92a53";
            Text8.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text8.Name = "Text8";
            Text8.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text8__GetValue);
            Text8.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text8.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text8.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text8.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text8.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text8.Indicator = null;
            Text8.Interaction = null;
            Text8.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text8.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text8.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text9 = new Stimulsoft.Report.Components.StiText();
            Text9.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0.6, 11.4, 0.6);
            Text9.Guid = "ec6fe630892246179908ddeffecce62e";
            Text9.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text9.Name = "Text9";
            Text9.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text9__GetValue);
            Text9.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text9.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text9.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text9.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text9.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text9.Indicator = null;
            Text9.Interaction = null;
            Text9.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text9.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text9.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text10 = new Stimulsoft.Report.Components.StiText();
            Text10.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(18.4, 0.6, 2, 0.6);
            Text10.Guid = "d33a6f13bf2c46aa8737eed0ad8b804f";
            Text10.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text10.Name = "Text10";
            Text10.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text10__GetValue);
            Text10.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text10.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text10.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text10.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text10.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text10.Indicator = null;
            Text10.Interaction = null;
            Text10.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text10.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text10.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text11 = new Stimulsoft.Report.Components.StiText();
            Text11.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.8, 0.6, 1.6, 0.6);
            Text11.Guid = "d17e94d95f7147c99f103c0a84b9f1b5";
            Text11.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text11.Name = "Text11";
            Text11.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text11__GetValue);
            Text11.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text11.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text11.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text11.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text11.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text11.Indicator = null;
            Text11.Interaction = null;
            Text11.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text11.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text11.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text12 = new Stimulsoft.Report.Components.StiText();
            Text12.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0.6, 2, 0.6);
            Text12.Guid = "207529a85d5849dc9534b9577b994cd0";
            Text12.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text12.Name = "Text12";
            Text12.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text12__GetValue);
            Text12.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text12.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text12.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text12.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text12.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text12.Indicator = null;
            Text12.Interaction = null;
            Text12.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text12.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text12.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            HeaderBand1.Guid = null;
            HeaderBand1.Interaction = null;
            GroupHeaderBand1 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 8.6, 20.6, 0.8);
            GroupHeaderBand1.Name = "GroupHeaderBand1";
            GroupHeaderBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text51 = new Stimulsoft.Report.Components.StiText();
            Text51.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0.2, 19.2, 0.6);
            Text51.Name = "Text51";
            Text51.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text51__GetValue);
            Text51.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text51.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text51.Font = new System.Drawing.Font("Arial", 8F);
            Text51.Guid = null;
            Text51.Indicator = null;
            Text51.Interaction = null;
            Text51.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text51.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text51.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text52 = new Stimulsoft.Report.Components.StiText();
            Text52.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.2, 1.6, 0.6);
            Text52.Name = "Text52";
            Text52.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text52__GetValue);
            Text52.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text52.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text52.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text52.Font = new System.Drawing.Font("Arial", 8F);
            Text52.Guid = null;
            Text52.Indicator = null;
            Text52.Interaction = null;
            Text52.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text52.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text52.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupHeaderBand1.Guid = null;
            GroupHeaderBand1.Interaction = null;
            DataBand1 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand1.CanShrink = true;
            DataBand1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 10.2, 20.6, 0.6);
            DataBand1.DataSourceName = "sp_conIfrsDetalleGrupo";
            DataBand1.Guid = "f3477e590165468687ed598675de0f2b";
            DataBand1.Name = "DataBand1";
            DataBand1.PrintIfDetailEmpty = true;
            DataBand1.Sort = new string[] {
                "ASC",
                "tipo_docto",
                "ASC",
                "num_docto"};
            DataBand1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand1.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand1.BusinessObjectGuid = null;
            Text16 = new Stimulsoft.Report.Components.StiText();
            Text16.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 1.4, 0.4);
            Text16.Guid = "9f85333269b6470f915dbe13cc38cd5d";
            Text16.Name = "Text16";
            Text16.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text16__GetValue);
            Text16.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text16.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text16.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text16.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text16.Font = new System.Drawing.Font("Arial", 7F);
            Text16.Indicator = null;
            Text16.Interaction = null;
            Text16.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text16.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text16.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text21 = new Stimulsoft.Report.Components.StiText();
            Text21.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0, 8.6, 0.4);
            Text21.Guid = "d25f96db92b046b3956c2c066ddd16a7";
            Text21.Name = "Text21";
            Text21.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text21__GetValue);
            Text21.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text21.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text21.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text21.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text21.Font = new System.Drawing.Font("Arial", 7F);
            Text21.Indicator = null;
            Text21_Interaction = new Stimulsoft.Report.Components.StiInteraction();
            Text21_Interaction.DrillDownEnabled = true;
            Text21_Interaction.DrillDownPageGuid = null;
            Text21.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text21.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text21.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text22 = new Stimulsoft.Report.Components.StiText();
            Text22.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.4, 0, 2, 0.4);
            Text22.Guid = "ae9d984c106f468c809ac15246d38b1d";
            Text22.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text22.Name = "Text22";
            Text22.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text22__GetValue);
            Text22.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text22.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text22.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text22.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text22.Font = new System.Drawing.Font("Arial", 7F);
            Text22.Indicator = null;
            Text22.Interaction = null;
            Text22.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text22.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text22.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text22.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text23 = new Stimulsoft.Report.Components.StiText();
            Text23.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.4, 0, 2, 0.4);
            Text23.Guid = "ff4cc22922c14c78b3bbec7023930226";
            Text23.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text23.Name = "Text23";
            Text23.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text23__GetValue);
            Text23.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text23.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text23.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text23.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text23.Font = new System.Drawing.Font("Arial", 7F);
            Text23.Indicator = null;
            Text23.Interaction = null;
            Text23.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text23.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text23.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text23.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text15 = new Stimulsoft.Report.Components.StiText();
            Text15.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(16.6, 0, 1.6, 0.4);
            Text15.Guid = "4e7f879c77c64ee88445a18fd3596a11";
            Text15.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text15.Name = "Text15";
            Text15.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text15__GetValue);
            Text15.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text15.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text15.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text15.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text15.Font = new System.Drawing.Font("Arial", 7F);
            Text15.Indicator = null;
            Text15.Interaction = null;
            Text15.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text15.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text15.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text15.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text17 = new Stimulsoft.Report.Components.StiText();
            Text17.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(18.4, 0, 2, 0.4);
            Text17.Guid = "1b2a02f1514a41df9b11b51d4d1fba33";
            Text17.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text17.Name = "Text17";
            Text17.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text17__GetValue);
            Text17.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text17.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text17.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text17.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text17.Font = new System.Drawing.Font("Arial", 7F);
            Text17.Indicator = null;
            Text17.Interaction = null;
            Text17.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text17.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text17.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text17.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DataBand1.DataRelationName = null;
            DataBand1.Interaction = null;
            DataBand1.MasterComponent = null;
            HeaderBand3 = new Stimulsoft.Report.Components.StiHeaderBand();
            HeaderBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 11.6, 20.6, 1.2);
            HeaderBand3.Guid = "556ddd924a3b492aa766defc1489b61f";
            HeaderBand3.Name = "HeaderBand3";
            HeaderBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            HeaderBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text41 = new Stimulsoft.Report.Components.StiText();
            Text41.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.49, 1.4, 0.6);
            Text41.Guid = "a39aa34e0f5e4474ae5fa94e42ab238b";
            Text41.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text41.Name = "Text41";
            Text41.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text41__GetValue);
            Text41.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text41.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text41.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text41.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text41.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text41.Indicator = null;
            Text41.Interaction = null;
            Text41.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text41.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text41.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text44 = new Stimulsoft.Report.Components.StiText();
            Text44.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0.49, 16.2, 0.6);
            Text44.Guid = "ae3ab4e0da3847ba968856d050f7e7d6";
            Text44.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text44.Name = "Text44";
            Text44.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text44__GetValue);
            Text44.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text44.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text44.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text44.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text44.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text44.Indicator = null;
            Text44.Interaction = null;
            Text44.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text44.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text44.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text47 = new Stimulsoft.Report.Components.StiText();
            Text47.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.6, 0.49, 3, 0.6);
            Text47.Guid = "1c96f48854054281ab0a4e8d74f3e7bd";
            Text47.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text47.Name = "Text47";
            Text47.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text47__GetValue);
            Text47.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text47.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text47.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text47.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            Text47.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            Text47.Indicator = null;
            Text47.Interaction = null;
            Text47.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text47.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            Text47.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text40 = new Stimulsoft.Report.Components.StiText();
            Text40.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 20.6, 0.6);
            Text40.Guid = "f4f24bce201d435fbe473a801d0cb431";
            Text40.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            Text40.Name = "Text40";
            Text40.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text40__GetValue);
            Text40.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text40.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text40.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text40.Font = new System.Drawing.Font("Arial", 8F);
            Text40.Indicator = null;
            Text40.Interaction = null;
            Text40.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text40.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text40.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            HeaderBand3.Interaction = null;
            DataBand2 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand2.CanShrink = true;
            DataBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 13.6, 20.6, 0.6);
            DataBand2.DataSourceName = "sp_conIfrsDetalleGrupo";
            DataBand2.Guid = "707282f35fa24083a34abfdaf9cd161b";
            DataBand2.Name = "DataBand2";
            DataBand2.PrintIfDetailEmpty = true;
            DataBand2.Sort = new string[] {
                "ASC",
                "tipo_docto",
                "ASC",
                "num_docto"};
            DataBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand2.BusinessObjectGuid = null;
            Text24 = new Stimulsoft.Report.Components.StiText();
            Text24.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 1.4, 0.4);
            Text24.Guid = "c47ff91ba56a4be4a7d0f79cbe3ea976";
            Text24.Name = "Text24";
            Text24.GetTag += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text24__GetTag);
            Text24.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text24__GetValue);
            Text24.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text24.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text24.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text24.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text24.Font = new System.Drawing.Font("Arial", 7F);
            Text24.Indicator = null;
            Text24_Interaction = new Stimulsoft.Report.Components.StiInteraction();
            Text24_Interaction.DrillDownEnabled = true;
            Text24_Interaction.DrillDownPageGuid = null;
            Text24.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text24.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text24.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text25 = new Stimulsoft.Report.Components.StiText();
            Text25.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4, 0, 16.2, 0.4);
            Text25.Guid = "b1052efb935045ee8fdfeeed98f86b42";
            Text25.Name = "Text25";
            Text25.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text25__GetValue);
            Text25.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text25.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text25.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text25.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text25.Font = new System.Drawing.Font("Arial", 7F);
            Text25.Indicator = null;
            Text25_Interaction = new Stimulsoft.Report.Components.StiInteraction();
            Text25_Interaction.DrillDownEnabled = true;
            Text25_Interaction.DrillDownPageGuid = null;
            Text25.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text25.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text25.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text27 = new Stimulsoft.Report.Components.StiText();
            Text27.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(18.6, 0.2, 2, 0.4);
            Text27.Guid = "340594dfa16b40a7a5422685c27b0346";
            Text27.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text27.Name = "Text27";
            Text27.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text27__GetValue);
            Text27.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text27.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            Text27.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text27.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text27.Font = new System.Drawing.Font("Arial", 7F);
            Text27.Indicator = null;
            Text27.Interaction = null;
            Text27.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text27.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text27.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text27.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DataBand2.DataRelationName = null;
            DataBand2.Interaction = null;
            DataBand2.MasterComponent = null;
            PorRut.ExcelSheetValue = null;
            PorRut.Interaction = null;
            PorRut.Margins = new Stimulsoft.Report.Components.StiMargins(0.5, 0.5, 0.5, 0.5);
            PorRut_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            PorRut_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            PorRut_Watermark.Image = null;
            PorRut_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(50)), ((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0))));
            Report_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
            this.PrinterSettings = Report_PrinterSettings;
            PorRut.Report = this;
            PorRut.Watermark = PorRut_Watermark;
            PageHeaderBand1.Page = PorRut;
            PageHeaderBand1.Parent = PorRut;
            Text6.Page = PorRut;
            Text6.Parent = PageHeaderBand1;
            Text73.Page = PorRut;
            Text73.Parent = PageHeaderBand1;
            Text2.Page = PorRut;
            Text2.Parent = PageHeaderBand1;
            PageFooterBand1.Page = PorRut;
            PageFooterBand1.Parent = PorRut;
            Text64.Page = PorRut;
            Text64.Parent = PageFooterBand1;
            HeaderBand2.Page = PorRut;
            HeaderBand2.Parent = PorRut;
            Text28.Page = PorRut;
            Text28.Parent = HeaderBand2;
            Text30.Page = PorRut;
            Text30.Parent = HeaderBand2;
            Text31.Page = PorRut;
            Text31.Parent = HeaderBand2;
            Text32.Page = PorRut;
            Text32.Parent = HeaderBand2;
            Text38.Page = PorRut;
            Text38.Parent = HeaderBand2;
            Text39.Page = PorRut;
            Text39.Parent = HeaderBand2;
            Text53.Page = PorRut;
            Text53.Parent = HeaderBand2;
            Datasp_conAnalisisCtaCte.Page = PorRut;
            Datasp_conAnalisisCtaCte.Parent = PorRut;
            Datasp_conAnalisisCtaCte_fecha.Page = PorRut;
            Datasp_conAnalisisCtaCte_fecha.Parent = Datasp_conAnalisisCtaCte;
            Datasp_conAnalisisCtaCte_numero.Interaction = Datasp_conAnalisisCtaCte_numero_Interaction;
            Datasp_conAnalisisCtaCte_numero.Page = PorRut;
            Datasp_conAnalisisCtaCte_numero.Parent = Datasp_conAnalisisCtaCte;
            Datasp_conAnalisisCtaCte_debe.Page = PorRut;
            Datasp_conAnalisisCtaCte_debe.Parent = Datasp_conAnalisisCtaCte;
            Datasp_conAnalisisCtaCte_haber.Page = PorRut;
            Datasp_conAnalisisCtaCte_haber.Parent = Datasp_conAnalisisCtaCte;
            Text13.Page = PorRut;
            Text13.Parent = Datasp_conAnalisisCtaCte;
            Text14.Page = PorRut;
            Text14.Parent = Datasp_conAnalisisCtaCte;
            HeaderBand1.Page = PorRut;
            HeaderBand1.Parent = PorRut;
            Text26.Page = PorRut;
            Text26.Parent = HeaderBand1;
            Text1.Page = PorRut;
            Text1.Parent = HeaderBand1;
            Text8.Page = PorRut;
            Text8.Parent = HeaderBand1;
            Text9.Page = PorRut;
            Text9.Parent = HeaderBand1;
            Text10.Page = PorRut;
            Text10.Parent = HeaderBand1;
            Text11.Page = PorRut;
            Text11.Parent = HeaderBand1;
            Text12.Page = PorRut;
            Text12.Parent = HeaderBand1;
            GroupHeaderBand1.Page = PorRut;
            GroupHeaderBand1.Parent = PorRut;
            Text51.Page = PorRut;
            this.InitializeComponent2();
        }

        /// <summary>
        /// Second half of the setup. Each component's Page and Parent are set before the
        /// Components.AddRange calls below, so the tree is wired both ways once they run.
        /// </summary>
        public void InitializeComponent2()
        {
            // Text51 is the one component whose Page is set at the end of InitializeComponent and
            // whose Parent is set here. Keep both assignments if the split between the two methods
            // moves.
            Text51.Parent = GroupHeaderBand1;
            Text52.Page = PorRut;
            Text52.Parent = GroupHeaderBand1;
            // DataBand1 is parented to the page, not to GroupHeaderBand1. Which bands work
            // together as a group depends on their order in the page's component list built
            // further down.
            DataBand1.Page = PorRut;
            DataBand1.Parent = PorRut;
            Text16.Page = PorRut;
            Text16.Parent = DataBand1;
            // Text21's interaction was created with drill-down enabled and no target page. It
            // takes effect only once it is attached to the text here.
            Text21.Interaction = Text21_Interaction;
            Text21.Page = PorRut;
            Text21.Parent = DataBand1;
            Text22.Page = PorRut;
            Text22.Parent = DataBand1;
            Text23.Page = PorRut;
            Text23.Parent = DataBand1;
            Text15.Page = PorRut;
            Text15.Parent = DataBand1;
            Text17.Page = PorRut;
            Text17.Parent = DataBand1;
            // HeaderBand3 holds the captions and the "GRUPOS" title for the totals block, so it
            // must come just before DataBand2 in the page list.
            HeaderBand3.Page = PorRut;
            HeaderBand3.Parent = PorRut;
            Text41.Page = PorRut;
            Text41.Parent = HeaderBand3;
            Text44.Page = PorRut;
            Text44.Parent = HeaderBand3;
            Text47.Page = PorRut;
            Text47.Parent = HeaderBand3;
            Text40.Page = PorRut;
            Text40.Parent = HeaderBand3;
            DataBand2.Page = PorRut;
            DataBand2.Parent = PorRut;
            // Text24 gets both a drill-down interaction and, through the GetTag handler, a tag
            // string. A click on a totals-block code therefore carries the periodo, mes, tipo and
            // account values.
            Text24.Interaction = Text24_Interaction;
            Text24.Page = PorRut;
            Text24.Parent = DataBand2;
            // Text25 also has drill-down enabled, but no GetTag handler is attached to it.
            Text25.Interaction = Text25_Interaction;
            Text25.Page = PorRut;
            Text25.Parent = DataBand2;
            Text27.Page = PorRut;
            Text27.Parent = DataBand2;
            // Page numbering needs the total page count, which exists only after rendering, so
            // Text64 is re-evaluated when rendering ends.
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            // All three data bands read the same source. These filters alone decide which block
            // shows a row, so a row whose tipo is not 1, 2 or 3 prints in none of them. For
            // example, a tipo 4 row is left out of every block.
            Datasp_conAnalisisCtaCte.GetFilter += new Stimulsoft.Report.Events.StiFilterEventHandler(this.Datasp_conAnalisisCtaCte__GetFilter);
            // DataBand1 accepts tipo 2 rows, which make up the IFRS-grouped block below
            // GroupHeaderBand1.
            DataBand1.GetFilter += new Stimulsoft.Report.Events.StiFilterEventHandler(this.DataBand1__GetFilter);
            // DataBand2 accepts tipo 3 rows, the group totals shown under HeaderBand3.
            DataBand2.GetFilter += new Stimulsoft.Report.Events.StiFilterEventHandler(this.DataBand2__GetFilter);
            // Clearing first leaves each band holding exactly the listed children. Position on the
            // page comes from each child's ClientRectangle, not from its place in the list.
            PageHeaderBand1.Components.Clear();
            PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text6,
                    Text73,
                    Text2});
            // The footer holds only Text64, the page-number cell that EndRender finishes.
            PageFooterBand1.Components.Clear();
            PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text64});
            // The seven children are the six bordered caption cells plus the full-width "CUENTAS"
            // title, which can grow or shrink in height.
            HeaderBand2.Components.Clear();
            HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text28,
                    Text30,
                    Text31,
                    Text32,
                    Text38,
                    Text39,
                    Text53});
            // The six cells of the account band line up under HeaderBand2's captions. For example,
            // debitos is printed at x 12.8 under "Debitos", and debe at x 16.4 under "Debe".
            Datasp_conAnalisisCtaCte.Components.Clear();
            Datasp_conAnalisisCtaCte.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Datasp_conAnalisisCtaCte_fecha,
                    Datasp_conAnalisisCtaCte_numero,
                    Datasp_conAnalisisCtaCte_debe,
                    Datasp_conAnalisisCtaCte_haber,
                    Text13,
                    Text14});
            // The same six captions as HeaderBand2, with "IFRS" as the title, drawn 0.6 cm down in
            // the band instead of 0.49.
            HeaderBand1.Components.Clear();
            HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text26,
                    Text1,
                    Text8,
                    Text9,
                    Text10,
                    Text11,
                    Text12});
            // The group header shows the ifrs code in Text52 at x 0 and the IFRS account name in
            // Text51 from x 1.4.
            GroupHeaderBand1.Components.Clear();
            GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text51,
                    Text52});
            // Same columns as the account band, but the description cell is 8.6 cm wide instead of
            // 11.2, and the amounts start at x 12.4 instead of 12.8.
            DataBand1.Components.Clear();
            DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text16,
                    Text21,
                    Text22,
                    Text23,
                    Text15,
                    Text17});
            // The totals header has three caption cells and the "GRUPOS" title.
            HeaderBand3.Components.Clear();
            HeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text41,
                    Text44,
                    Text47,
                    Text40});
            // Three cells: code, description and total.
            DataBand2.Components.Clear();
            DataBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    Text24,
                    Text25,
                    Text27});
            // Emptying the page before AddRange keeps it from holding stale bands if this method
            // runs again.
            PorRut.Components.Clear();
            // The order of this array is the vertical order of the bands on the page. Page header
            // and footer come first, then the account block, the IFRS group block and the
            // group-totals block.
            PorRut.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    PageHeaderBand1,
                    PageFooterBand1,
                    HeaderBand2,
                    Datasp_conAnalisisCtaCte,
                    HeaderBand1,
                    GroupHeaderBand1,
                    DataBand1,
                    HeaderBand3,
                    DataBand2});
            // The report has a single page template, and extra printed pages come from the bands
            // flowing onto new pages.
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                    PorRut});
            // These column names must match the procedure's result set, because each getter in
            // sp_Registro_SelDataSource looks up its cell by the same name.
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
            // Registering the source makes the engine connect it, which fires the Connecting
            // handler wired at the end of this method.
            this.DataSources.Add(sp_Registro_Sel);
            // These eleven columns are what the bands and filters read. The getters in
            // sp_conIfrsDetalleGrupoDataSource use the same names.
            sp_conIfrsDetalleGrupo.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("debitos", "debitos", "debitos", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("creditos", "creditos", "creditos", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("SALDO", "SALDO", "SALDO", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("debe", "debe", "debe", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("haber", "haber", "haber", typeof(System.Decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("ifrs", "ifrs", "ifrs", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("cuentaifrs", "cuentaifrs", "cuentaifrs", typeof(System.String)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("total", "total", "total", typeof(System.Decimal))});
            // Adding this source registers it with the report, so the engine connects it and fires
            // its Connecting handler.
            this.DataSources.Add(sp_conIfrsDetalleGrupo);
            // Only descripcion from this source reaches the page, in the title built by Text2.
            TablaGrupo.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo", "codigo", "codigo", typeof(System.Int32)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(System.String))});
            // Adding TablaGrupo registers it, so its Connecting handler builds the lookup query
            // before it is read.
            this.DataSources.Add(TablaGrupo);
            // Every SQL source names this connection by its first argument. Renaming the database
            // entry here means renaming it in the three data-source constructors too.
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPeldarexAlremex", "ConexiónPeldarexAlremex", @"Connect Timeout=200;Initial Catalog=PELDAREX_76377910;Integrated Security=False;Data Source=db-server.example\SQLEXPRESS;Persist Security Info=False", false));
            // SQL text is rebuilt on each Connecting event. Variable values set by the caller
            // before rendering are therefore the ones sent to the server.
            sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            // The main query is built from periodo, mes, tipo, codigo and cla at connect time.
            sp_conIfrsDetalleGrupo.Connecting += new System.EventHandler(this.Getsp_conIfrsDetalleGrupo_SqlCommand);
            // The title lookup is built from the same tipo and codigo values as the main query.
            TablaGrupo.Connecting += new System.EventHandler(this.GetTablaGrupo_SqlCommand);
        }

        #endregion

        #region Events and Functions
        /// <summary>
        /// Runs each time the page header prints, so every page repeats the same company name.
        /// </summary>
        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Company trade name from sp_Registro_Sel. It is read from whatever row that source is
            // positioned on, normally its first.
            e.Value = this.ToString(sender, sp_Registro_Sel.nombre_fantasia, true);
        }

        /// <summary>
        /// Uses the report's Today, not the FECFIN variable. The date shown is therefore the render
        /// date, whatever period was asked for.
        /// </summary>
        public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Today's date, run through Text73's own long-date format ("D") before display.
            e.Value = Text73.TextFormat.Format(this.CheckExcelValue(sender, this.Today));
        }

        /// <summary>
        /// The title depends on the tipo and codigo variables through the TablaGrupo query. Change
        /// those variables and the title and data change together.
        /// </summary>
        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Report title is "Detalle " followed by the description of the group chosen by tipo
            // and codigo in TablaGrupo. If no group row matches, only "Detalle " is left to print.
            e.Value = "Detalle " + this.ToString(sender, TablaGrupo.descripcion, true);
        }

        /// <summary>
        /// Runs at render time for each page footer. What it returns is a placeholder that is
        /// replaced after the last page.
        /// </summary>
        public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Stores a placeholder rather than the page text. StoreToPrinted keeps the component
            // so it can be filled in at EndRender, when the total page count is known.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Not wired to any event directly. ReportWordsToEnd__EndRender passes it to Text64.SetText
        /// so it runs once per stored footer.
        /// </summary>
        public string Text64_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Called after rendering through ReportWordsToEnd__EndRender. By then PageNofM can
            // give the final "page N of M" text.
            return this.ToString(sender, this.PageNofM, true);
        }

        /// <summary>
        /// Caption above the account number column of the tipo 1 block, 1.4 cm wide like the cell
        /// below it.
        /// </summary>
        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta";
        }

        /// <summary>
        /// Caption at x 16.4, above Text13, which prints the debe column.
        /// </summary>
        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        /// <summary>
        /// Caption 11.4 cm wide, above the 11.2 cm description cell.
        /// </summary>
        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Descripción";
        }

        /// <summary>
        /// Caption at x 18.4, above Text14, which prints the haber column.
        /// </summary>
        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        /// <summary>
        /// Caption at x 14.8, 1.6 cm wide, placed over the creditos cell that starts at x 14.4 and
        /// is 2 cm wide.
        /// </summary>
        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Creditos";
        }

        /// <summary>
        /// Caption at x 12.8, above the cell that prints debitos.
        /// </summary>
        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debitos";
        }

        /// <summary>
        /// Title line at the top of HeaderBand2 for the tipo 1 block.
        /// </summary>
        public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "CUENTAS";
        }

        /// <summary>
        /// Called once per row of the source while the account band runs. Returning false skips
        /// that row for this band only.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
            // True only for rows whose tipo is 1. The int column is widened to decimal before
            // comparing with 1m, so any whole-number tipo compares exactly.
            e.Value = (decimal)Stimulsoft.Report.StiReport.ChangeType(sp_conIfrsDetalleGrupo.tipo, typeof(decimal), true) == 1m;
        }

        /// <summary>
        /// Fills the first column, 1.4 cm wide, under the "Cuenta" caption.
        /// </summary>
        public void Datasp_conAnalisisCtaCte_fecha__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Despite the component name "fecha", this cell prints the account number (cuenta).
            e.Value = this.ToString(sender, sp_conIfrsDetalleGrupo.cuenta, true);
        }

        /// <summary>
        /// The text is 11.2 cm wide, under the "Descripción" caption, and its interaction was given
        /// drill-down in InitializeComponent.
        /// </summary>
        public void Datasp_conAnalisisCtaCte_numero__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Despite the name "numero", this cell prints the account description, and it carries
            // a drill-down interaction.
            e.Value = this.ToString(sender, sp_conIfrsDetalleGrupo.descripcion, true);
        }

        /// <summary>
        /// Prints the debitos column at x 12.8.
        /// </summary>
        public void Datasp_conAnalisisCtaCte_debe__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debits and credits go through the band's number format: no decimals, "." as group
            // separator, "," as decimal separator. For example, 1234567 prints as 1.234.567.
            e.Value = Datasp_conAnalisisCtaCte_debe.TextFormat.Format(this.CheckExcelValue(sender, sp_conIfrsDetalleGrupo.debitos));
        }

        /// <summary>
        /// Prints the creditos column at x 14.4, in the same no-decimal format as the debitos cell.
        /// </summary>
        public void Datasp_conAnalisisCtaCte_haber__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Datasp_conAnalisisCtaCte_haber.TextFormat.Format(this.CheckExcelValue(sender, sp_conIfrsDetalleGrupo.creditos));
        }

        /// <summary>
        /// Prints the debe column at x 16.4.
        /// </summary>
        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // debe and haber are the debit and credit balance columns, distinct from the debitos
            // and creditos movement totals in the two cells before them.
            e.Value = Text13.TextFormat.Format(this.CheckExcelValue(sender, sp_conIfrsDetalleGrupo.debe));
        }

        /// <summary>
        /// Prints the haber column at x 18.4, the last amount column of the account band.
        /// </summary>
        public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text14.TextFormat.Format(this.CheckExcelValue(sender, sp_conIfrsDetalleGrupo.haber));
        }

        /// <summary>
        /// Title of the tipo 2 block, drawn across the full 20.6 cm width.
        /// </summary>
        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "IFRS";
        }

        /// <summary>
        /// Caption over Text16, which prints the account number in the tipo 2 block.
        /// </summary>
        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta";
        }

        /// <summary>
        /// Caption at x 16.4 in the tipo 2 block. The debe cell below it, Text15, starts at x 16.6
        /// and is 1.6 cm wide.
        /// </summary>
        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        /// <summary>
        /// Caption over Text21, the 8.6 cm description cell.
        /// </summary>
        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Descripción";
        }

        /// <summary>
        /// Caption at x 18.4, over Text17, which prints haber.
        /// </summary>
        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        /// <summary>
        /// Caption at x 14.8. The creditos cell below it, Text23, starts at x 14.4.
        /// </summary>
        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Creditos";
        }

        /// <summary>
        /// Caption at x 12.8. The debitos cell below it, Text22, starts at x 12.4.
        /// </summary>
        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debitos";
        }

        /// <summary>
        /// Fills the wider part of the group header, from x 1.4 across 19.2 cm.
        /// </summary>
        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Group header text is the IFRS account name. Text52 beside it prints the ifrs code.
            e.Value = this.ToString(sender, sp_conIfrsDetalleGrupo.cuentaifrs, true);
        }

        /// <summary>
        /// Prints the numeric ifrs code at x 0, partly overlapping Text51, which starts at x 1.4
        /// while this cell is 1.6 cm wide.
        /// </summary>
        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conIfrsDetalleGrupo.ifrs, true);
        }

        /// <summary>
        /// Called for each row while DataBand1 runs, with the same cast-then-compare steps as the
        /// tipo 1 filter.
        /// </summary>
        public void DataBand1__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
            // True only for rows whose tipo is 2, the same comparison as the tipo 1 check above.
            e.Value = (decimal)Stimulsoft.Report.StiReport.ChangeType(sp_conIfrsDetalleGrupo.tipo, typeof(decimal), true) == 2m;
        }

        /// <summary>
        /// Account number cell of the tipo 2 block.
        /// </summary>
        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conIfrsDetalleGrupo.cuenta, true);
        }

        /// <summary>
        /// Description cell of the tipo 2 block. Its attached interaction has drill-down enabled.
        /// </summary>
        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conIfrsDetalleGrupo.descripcion, true);
        }

        /// <summary>
        /// debitos at x 12.4, no decimals.
        /// </summary>
        public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text22.TextFormat.Format(this.CheckExcelValue(sender, sp_conIfrsDetalleGrupo.debitos));
        }

        /// <summary>
        /// creditos at x 14.4, no decimals.
        /// </summary>
        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text23.TextFormat.Format(this.CheckExcelValue(sender, sp_conIfrsDetalleGrupo.creditos));
        }

        /// <summary>
        /// debe at x 16.6, in a cell 1.6 cm wide.
        /// </summary>
        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text15.TextFormat.Format(this.CheckExcelValue(sender, sp_conIfrsDetalleGrupo.debe));
        }

        /// <summary>
        /// haber at x 18.4, the last amount column of the tipo 2 block.
        /// </summary>
        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text17.TextFormat.Format(this.CheckExcelValue(sender, sp_conIfrsDetalleGrupo.haber));
        }

        /// <summary>
        /// Caption over the 1.4 cm code cell of the totals block.
        /// </summary>
        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The trailing line break is part of the header text and shifts "Codigo" within its
            // centred cell.
            e.Value = "Codigo\r\n";
        }

        /// <summary>
        /// Caption spanning 16.2 cm, the same width as the description cell Text25.
        /// </summary>
        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Descripción";
        }

        /// <summary>
        /// Caption at x 17.6, 3 cm wide. The total cell below it starts at x 18.6 and is 2 cm wide.
        /// </summary>
        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Total";
        }

        /// <summary>
        /// Title of the totals block across the full band width.
        /// </summary>
        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "GRUPOS";
        }

        /// <summary>
        /// Third of the three row filters. Taken together, the filters split the source by tipo
        /// into three blocks that share no rows.
        /// </summary>
        public void DataBand2__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
            // True only for rows whose tipo is 3, the rows carrying a group total in the total
            // column.
            e.Value = (decimal)Stimulsoft.Report.StiReport.ChangeType(sp_conIfrsDetalleGrupo.tipo, typeof(decimal), true) == 3m;
        }

        /// <summary>
        /// Built per row, so each printed code carries its own account while periodo, mes and tipo
        /// come from the report variables. A null cuenta would still be read through the int
        /// getter.
        /// </summary>
        public void Text24__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Drill-down tag read by the host on click. The fields are separated by " @ ":
            // periodo, mes, tipo, the row's account, then a fixed 0. For example, periodo 2015,
            // mes 3, tipo 1 and cuenta 110511 give "OPENDOC @ GRU  @ 2015 @ 3 @ 1 @ 110511 @ 0 ".
            // Note the two spaces after GRU. ToString is called with false here, so the values are
            // not run through the cell's display format.
            e.Value = "OPENDOC @ GRU  @ " + this.ToString(sender, periodo, false) + " @ " + this.ToString(sender, mes, false) + " @ " + this.ToString(sender, tipo, false) + " @ " + this.ToString(sender, sp_conIfrsDetalleGrupo.cuenta, false) + " @ 0 ";
        }

        /// <summary>
        /// Prints the account number as the visible code in the totals block. The tag above carries
        /// the same value.
        /// </summary>
        public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conIfrsDetalleGrupo.cuenta, true);
        }

        /// <summary>
        /// Description cell, 16.2 cm wide, with drill-down enabled through Text25_Interaction.
        /// </summary>
        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conIfrsDetalleGrupo.descripcion, true);
        }

        /// <summary>
        /// Sits 0.2 cm lower in the band than its two neighbours, with its bottom edge on the 0.6
        /// cm band edge.
        /// </summary>
        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Group total from the tipo 3 rows, in the same no-decimal number format as the amount
            // columns.
            e.Value = Text27.TextFormat.Format(this.CheckExcelValue(sender, sp_conIfrsDetalleGrupo.total));
        }

        /// <summary>
        /// Wired to the report's EndRender in InitializeComponent2. It runs once, after every page
        /// exists, which is when PageNofM can know the total.
        /// </summary>
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            // Swaps Text64's value for the deferred PageNofM evaluation now that all pages are
            // rendered.
            Text64.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text64_GetValue_End));
        }
        #endregion

        /// <summary>
        /// Only RutEmpresa goes into this call. For example, a value of 12'3 is sent as execute
        /// sp_Registro_Sel '12''3'.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // RutEmpresa is placed inside single quotes, so any quote in it is doubled first. A
            // null value becomes an empty string argument.
            sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel '" + (this.ToString(RutEmpresa) ?? "").Replace("'", "''") + "'";
        }

        /// <summary>
        /// The int variables are turned into text with this.ToString, so a negative value such as
        /// mes -1 reaches SQL as -1 without quotes.
        /// </summary>
        public void Getsp_conIfrsDetalleGrupo_SqlCommand(object sender, System.EventArgs e)
        {
            // Arguments are passed positionally in this order: periodo, mes, tipo, codigo, cla.
            // All are ints, so none is quoted. With the defaults the call is "execute
            // sp_conIfrsDetalleGrupo 0,0,0,0,1".
            sp_conIfrsDetalleGrupo.SqlCommand = "execute sp_conIfrsDetalleGrupo " + this.ToString(periodo) + "," + this.ToString(mes) + "," + this.ToString(tipo) + "," + this.ToString(codigo) + "," + this.ToString(cla);
        }

        /// <summary>
        /// The line breaks and tab in the text only lay out the SQL. tipo and codigo are inserted
        /// unquoted, so both must stay numeric.
        /// </summary>
        public void GetTablaGrupo_SqlCommand(object sender, System.EventArgs e)
        {
            // Looks up the single group description used in the title. With the defaults, tipo 0
            // and codigo 0, it matches only a row keyed 0/0, if one exists.
            TablaGrupo.SqlCommand = "SELECT tipo,codigo,descripcion\r\n\tFROM ConResultadoIfrsEnc\r\nwhere tipo = " + this.ToString(tipo) + " AND codigo=" + this.ToString(codigo);
        }

        #region Variables
        /// <summary>
        /// Report variables. The Dictionary defaults in InitializeComponent are mirrored by the
        /// field assignments there; change both together.
        /// </summary>
        public System.DateTime FECINI;

        /// <summary>
        /// The Dictionary default is the expression Today, and the constructor also sets the field
        /// to this.Today, so it holds the day the report object was built.
        /// </summary>
        public System.DateTime FECFIN;

        /// <summary>
        /// Defaults to "110511" in both the Dictionary and the field.
        /// </summary>
        public string CTAINI;

        /// <summary>
        /// Same default as CTAINI, so by default the range covers a single account.
        /// </summary>
        public string CTAFIN;

        /// <summary>
        /// Lower end of a numeric range, defaulting to 0.
        /// </summary>
        public int RUTINI;

        /// <summary>
        /// Defaults to 999999999, which fits within Int32's limit of 2147483647.
        /// </summary>
        public int RUTFIN;

        /// <summary>
        /// Quoted into the sp_Registro_Sel call by Getsp_Registro_Sel_SqlCommand.
        /// </summary>
        public string RutEmpresa;

        /// <summary>
        /// Defaults to 2 in both the Dictionary and the field.
        /// </summary>
        public int Condicion;

        /// <summary>
        /// Defaults to true.
        /// </summary>
        public bool SoloSaldo;

        /// <summary>
        /// The Dictionary entry has an empty default, while the constructor sets the field to 0m.
        /// </summary>
        public decimal Saldoenlinea;

        /// <summary>
        /// Defaults to -1 in both places.
        /// </summary>
        public int UNINEGINI;

        /// <summary>
        /// Defaults to an empty string.
        /// </summary>
        public string descunineg;

        /// <summary>
        /// Defaults to 1.
        /// </summary>
        public int Resumen;

        /// <summary>
        /// codigo, tipo, periodo, mes and cla are the only variables sent to SQL in this report.
        /// </summary>
        public int codigo;

        /// <summary>
        /// Used in three places: the main procedure call, the TablaGrupo WHERE clause and the
        /// drill-down tag of Text24. It is a report variable, distinct from the tipo column the
        /// filters read.
        /// </summary>
        public int tipo;

        /// <summary>
        /// First argument of the main procedure and first value in the drill-down tag. Default 0.
        /// </summary>
        public int periodo;

        /// <summary>
        /// Second argument of the main procedure and second value in the tag. Default 0.
        /// </summary>
        public int mes;

        /// <summary>
        /// Last argument of the main procedure, defaulting to 1.
        /// </summary>
        public int cla;
        #endregion

        #region Components

        #region StiPage
        /// <summary>
        /// Letter page of 21.6 by 27.9 cm with 0.5 cm margins on every side. That leaves 21.6 - 0.5
        /// - 0.5 = 20.6 cm, the width given to every band.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage PorRut;

        /// <summary>
        /// 1.6 cm high, holding the company name at top right, the date below it and the centred
        /// title.
        /// </summary>
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;

        /// <summary>
        /// Right-aligned bold cell for the company name from sp_Registro_Sel.
        /// </summary>
        public Stimulsoft.Report.Components.StiText Text6;

        /// <summary>
        /// Date cell using the long-date format "D".
        /// </summary>
        public Stimulsoft.Report.Components.StiText Text73;

        /// <summary>
        /// Centred title built from TablaGrupo's description.
        /// </summary>
        public Stimulsoft.Report.Components.StiText Text2;

        /// <summary>
        /// Footer 0.6 cm high, placed at 26.3 cm in design space.
        /// </summary>
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand1;

        /// <summary>
        /// Page-number cell. It holds a placeholder during rendering until EndRender replaces it.
        /// </summary>
        public Stimulsoft.Report.Components.StiText Text64;

        /// <summary>
        /// Caption row and "CUENTAS" title for the tipo 1 block, 1.4 cm high.
        /// </summary>
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand2;

        public Stimulsoft.Report.Components.StiText Text28;

        public Stimulsoft.Report.Components.StiText Text30;

        public Stimulsoft.Report.Components.StiText Text31;

        public Stimulsoft.Report.Components.StiText Text32;

        public Stimulsoft.Report.Components.StiText Text38;

        public Stimulsoft.Report.Components.StiText Text39;

        public Stimulsoft.Report.Components.StiText Text53;

        /// <summary>
        /// Data band for tipo 1 rows. Its name does not match its source, which is
        /// sp_conIfrsDetalleGrupo.
        /// </summary>
        public Stimulsoft.Report.Components.StiDataBand Datasp_conAnalisisCtaCte;

        public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_fecha;

        public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_numero;

        /// <summary>
        /// Drill-down interaction with no target page, attached to the description cell in
        /// InitializeComponent.
        /// </summary>
        public Stimulsoft.Report.Components.StiInteraction Datasp_conAnalisisCtaCte_numero_Interaction;

        public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_debe;

        public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_haber;

        public Stimulsoft.Report.Components.StiText Text13;

        public Stimulsoft.Report.Components.StiText Text14;

        /// <summary>
        /// Caption row and "IFRS" title for the tipo 2 block.
        /// </summary>
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand1;

        public Stimulsoft.Report.Components.StiText Text26;

        public Stimulsoft.Report.Components.StiText Text1;

        public Stimulsoft.Report.Components.StiText Text8;

        public Stimulsoft.Report.Components.StiText Text9;

        public Stimulsoft.Report.Components.StiText Text10;

        public Stimulsoft.Report.Components.StiText Text11;

        public Stimulsoft.Report.Components.StiText Text12;

        /// <summary>
        /// Group header printed above DataBand1. It shows the ifrs code and IFRS account name.
        /// </summary>
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand1;

        public Stimulsoft.Report.Components.StiText Text51;

        public Stimulsoft.Report.Components.StiText Text52;

        /// <summary>
        /// Data band for tipo 2 rows, filtered by DataBand1__GetFilter.
        /// </summary>
        public Stimulsoft.Report.Components.StiDataBand DataBand1;

        public Stimulsoft.Report.Components.StiText Text16;

        public Stimulsoft.Report.Components.StiText Text21;

        /// <summary>
        /// Drill-down interaction for Text21, attached in InitializeComponent2.
        /// </summary>
        public Stimulsoft.Report.Components.StiInteraction Text21_Interaction;

        public Stimulsoft.Report.Components.StiText Text22;

        public Stimulsoft.Report.Components.StiText Text23;

        public Stimulsoft.Report.Components.StiText Text15;

        public Stimulsoft.Report.Components.StiText Text17;

        /// <summary>
        /// Caption row and "GRUPOS" title for the totals block, 1.2 cm high.
        /// </summary>
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand3;

        public Stimulsoft.Report.Components.StiText Text41;

        public Stimulsoft.Report.Components.StiText Text44;

        public Stimulsoft.Report.Components.StiText Text47;

        public Stimulsoft.Report.Components.StiText Text40;

        /// <summary>
        /// Data band for tipo 3 rows, showing code, description and total.
        /// </summary>
        public Stimulsoft.Report.Components.StiDataBand DataBand2;

        public Stimulsoft.Report.Components.StiText Text24;

        /// <summary>
        /// Drill-down interaction for the code cell, used together with the tag built by
        /// Text24__GetTag.
        /// </summary>
        public Stimulsoft.Report.Components.StiInteraction Text24_Interaction;

        public Stimulsoft.Report.Components.StiText Text25;

        /// <summary>
        /// Drill-down interaction for the description cell of the totals block.
        /// </summary>
        public Stimulsoft.Report.Components.StiInteraction Text25_Interaction;

        public Stimulsoft.Report.Components.StiText Text27;
        #endregion

        #region Watermark
        /// <summary>
        /// The watermark uses a 100 pt Arial font and a black brush with alpha 50 of 255, and has
        /// no image.
        /// </summary>
        public Stimulsoft.Report.Components.StiWatermark PorRut_Watermark;
        #endregion

        #region PrinterSettings
        /// <summary>
        /// Printer settings object created with its defaults and assigned to the report in
        /// InitializeComponent.
        /// </summary>
        public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;
        #endregion

        #region DataSources
        /// <summary>
        /// Company data source. The report reads nombre_fantasia from it for the header.
        /// </summary>
        public Reports.Report.sp_Registro_SelDataSource sp_Registro_Sel;

        /// <summary>
        /// Main data source, shared by the three data bands and the group header.
        /// </summary>
        public Reports.Report.sp_conIfrsDetalleGrupoDataSource sp_conIfrsDetalleGrupo;

        /// <summary>
        /// Group lookup source, read only for the title.
        /// </summary>
        public Reports.Report.TablaGrupoDataSource TablaGrupo;

        #endregion

        /// <summary>
        /// Typed access to the columns of sp_Registro_Sel. In this report only nombre_fantasia is
        /// read, by Text6.
        /// </summary>
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {

            /// <summary>
            /// Bound by name to the connection added in InitializeComponent2. The SQL text is left
            /// empty here and filled in on Connecting.
            /// </summary>
            public sp_Registro_SelDataSource() : 
                    base("ConexiónPeldarexAlremex", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }
    
            /// <summary>
            /// Each getter here reads its cell by column name from the source's current row and
            /// converts it with ChangeType. The name string must match the column added in
            /// InitializeComponent2.
            /// </summary>
            public virtual int idcomuna
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["idcomuna"], typeof(int), true)));
                }
            }

            public virtual string empresa
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["empresa"], typeof(string), true)));
                }
            }

            public virtual int rutemp
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["rutemp"], typeof(int), true)));
                }
            }

            public virtual string digemp
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["digemp"], typeof(string), true)));
                }
            }

            public virtual string diremp
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["diremp"], typeof(string), true)));
                }
            }

            public virtual int regemp
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["regemp"], typeof(int), true)));
                }
            }

            public virtual string ciudad
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["ciudad"], typeof(string), true)));
                }
            }

            public virtual string fonemp1
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["fonemp1"], typeof(string), true)));
                }
            }

            public virtual string faxemp1
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["faxemp1"], typeof(string), true)));
                }
            }

            public virtual string emaemp
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["emaemp"], typeof(string), true)));
                }
            }

            public virtual string giremp
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["giremp"], typeof(string), true)));
                }
            }

            public virtual string codigo_postal
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["codigo_postal"], typeof(string), true)));
                }
            }

            public virtual int codigo_actividad
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["codigo_actividad"], typeof(int), true)));
                }
            }

            public virtual string nombre_rep
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_rep"], typeof(string), true)));
                }
            }

            public virtual int rut_rep
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["rut_rep"], typeof(int), true)));
                }
            }

            public virtual string dv_rep
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["dv_rep"], typeof(string), true)));
                }
            }

            public virtual string giro
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["giro"], typeof(string), true)));
                }
            }

            public virtual string oficina_sii
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["oficina_sii"], typeof(string), true)));
                }
            }

            /// <summary>
            /// The only DateTime column of this source.
            /// </summary>
            public virtual System.DateTime fecha_resol
            {
                get
                {
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true)));
                }
            }

            public virtual int numero_resol
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["numero_resol"], typeof(int), true)));
                }
            }

            public virtual string observaciones
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["observaciones"], typeof(string), true)));
                }
            }

            public virtual string Comuna
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["Comuna"], typeof(string), true)));
                }
            }

            /// <summary>
            /// The only column of this source that the report displays.
            /// </summary>
            public virtual string nombre_fantasia
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
                }
            }
        }

        /// <summary>
        /// Columns returned by sp_conIfrsDetalleGrupo. Each getter converts the raw cell with
        /// ChangeType to the declared type.
        /// </summary>
        public class sp_conIfrsDetalleGrupoDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {

            /// <summary>
            /// Bound by name to the shared connection. The empty SQL text is filled in by
            /// Getsp_conIfrsDetalleGrupo_SqlCommand on Connecting.
            /// </summary>
            public sp_conIfrsDetalleGrupoDataSource() : 
                    base("ConexiónPeldarexAlremex", "sp_conIfrsDetalleGrupo", "sp_conIfrsDetalleGrupo", "", true, false, 30)
            {
            }
    
            /// <summary>
            /// Read by all three band filters, which convert this int again to decimal before
            /// comparing with 1m, 2m or 3m.
            /// </summary>
            public virtual int tipo
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["tipo"], typeof(int), true)));
                }
            }

            /// <summary>
            /// Read by the account cells of all three blocks and by the drill-down tag of Text24.
            /// </summary>
            public virtual int cuenta
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["cuenta"], typeof(int), true)));
                }
            }

            /// <summary>
            /// Shown by the description cells of all three blocks.
            /// </summary>
            public virtual string descripcion
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(string), true)));
                }
            }

            /// <summary>
            /// Movement total shown in the tipo 1 and tipo 2 blocks.
            /// </summary>
            public virtual decimal debitos
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["debitos"], typeof(decimal), true)));
                }
            }

            public virtual decimal creditos
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["creditos"], typeof(decimal), true)));
                }
            }

            public virtual decimal SALDO
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["SALDO"], typeof(decimal), true)));
                }
            }

            /// <summary>
            /// Balance column shown at x 16.4 or 16.6, depending on the block.
            /// </summary>
            public virtual decimal debe
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["debe"], typeof(decimal), true)));
                }
            }

            public virtual decimal haber
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["haber"], typeof(decimal), true)));
                }
            }

            /// <summary>
            /// Code printed by Text52 in the group header.
            /// </summary>
            public virtual int ifrs
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["ifrs"], typeof(int), true)));
                }
            }

            /// <summary>
            /// Name printed by Text51 in the group header.
            /// </summary>
            public virtual string cuentaifrs
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["cuentaifrs"], typeof(string), true)));
                }
            }

            /// <summary>
            /// Read only by Text27 in the totals block.
            /// </summary>
            public virtual decimal total
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["total"], typeof(decimal), true)));
                }
            }
        }

        /// <summary>
        /// One-row lookup of the chosen group's description, used only by the page title.
        /// </summary>
        public class TablaGrupoDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {

            /// <summary>
            /// Bound to the same connection name as the other two sources. Its SQL comes from
            /// GetTablaGrupo_SqlCommand.
            /// </summary>
            public TablaGrupoDataSource() : 
                    base("ConexiónPeldarexAlremex", "TablaGrupo", "TablaGrupo", "", true, false, 30)
            {
            }
    
            /// <summary>
            /// Typed tipo column of the lookup result, echoing the tipo filter of the query.
            /// </summary>
            public virtual int tipo
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["tipo"], typeof(int), true)));
                }
            }

            public virtual int codigo
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["codigo"], typeof(int), true)));
                }
            }

            /// <summary>
            /// Read by Text2 for the page title.
            /// </summary>
            public virtual string descripcion
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(string), true)));
                }
            }
        }
        #endregion
    }
}
