namespace Reports
{
    using System;

    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region StiReport Designer generated code - do not modify
        /// <summary>
        /// This continues the designer setup for the page, bands and data dictionary. Each
        /// component must be created and styled before the parent wiring and component lists
        /// further down refer to it.
        /// </summary>
        public void InitializeComponent2()
        {
			((Stimulsoft.Report.Components.StiSimpleText)this.Text42).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text42__GetValue);
			this.Text42.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
			this.Text42.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text42.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text42.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text42.Indicator = null;
			this.Text42.Interaction = null;
			this.Text42.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text42.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			// Format for the subtotal: no decimal digits, "." between groups of three and "," as
			// the decimal separator. For example, 1234567 prints as "1.234.567". A null value
			// prints as a single space, so the cell stays blank instead of showing zero.
			this.Text42.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text42.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			// 
			// Text43
			// 
			this.Text43 = new Stimulsoft.Report.Components.StiText();
			// The footer total columns are each 2.4 wide and sit side by side: 18.6 + 2.4 = 21, 21
			// + 2.4 = 23.4, and 23.4 + 2.4 = 25.8. Changing one width or left edge means shifting
			// the columns after it, or they will overlap or leave a gap under the header.
			this.Text43.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(18.6, 0.29, 2.4, 0.4);
			this.Text43.Guid = "dc8b564cdbb242209e9a4d3b3e7bc7eb";
			this.Text43.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			this.Text43.Name = "Text43";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text43).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text43__GetValue);
			this.Text43.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
			this.Text43.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text43.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text43.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text43.Indicator = null;
			this.Text43.Interaction = null;
			this.Text43.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text43.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			// Same number format as the other footer totals, so every subtotal column groups
			// digits the same way.
			this.Text43.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text43.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			// 
			// Text44
			// 
			this.Text44 = new Stimulsoft.Report.Components.StiText();
			this.Text44.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21, 0.29, 2.4, 0.4);
			this.Text44.Guid = "a42fbfa4d48f4e64a6c62eda74748d0c";
			this.Text44.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			this.Text44.Name = "Text44";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text44).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text44__GetValue);
			this.Text44.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
			this.Text44.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text44.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text44.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text44.Indicator = null;
			this.Text44.Interaction = null;
			this.Text44.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text44.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text44.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text44.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			// 
			// Text45
			// 
			this.Text45 = new Stimulsoft.Report.Components.StiText();
			this.Text45.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.4, 0.29, 2.4, 0.4);
			this.Text45.Guid = "eb57fd40285241aa9f7eae408355e8d7";
			this.Text45.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			this.Text45.Name = "Text45";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text45).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text45__GetValue);
			this.Text45.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
			this.Text45.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text45.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text45.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text45.Indicator = null;
			this.Text45.Interaction = null;
			this.Text45.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text45.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text45.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text45.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			// 
			// GroupFooterBand3
			// 
			this.GroupFooterBand3.Guid = null;
			this.GroupFooterBand3.Interaction = null;
			// 
			// Principal
			// 
			this.Principal.ExcelSheetValue = null;
			this.Principal.Interaction = null;
			this.Principal.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
			// 
			// Principal_Watermark
			// 
			this.Principal_Watermark = new Stimulsoft.Report.Components.StiWatermark();
			this.Principal_Watermark.Font = new System.Drawing.Font("Arial", 100F);
			this.Principal_Watermark.Image = null;
			// The watermark text brush is black with alpha 50 out of 255, about 20% opacity. This
			// keeps any watermark text faint behind the data at 100 pt.
			this.Principal_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(50)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0))))));
			// 
			// Report_PrinterSettings
			// 
			this.Report_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
			this.PrinterSettings = this.Report_PrinterSettings;
			// Every component gets both Page and Parent. Parent must name the same band whose
			// Components list contains it below. If they disagree, the component renders in one
			// band but is measured against another.
			this.Principal.Report = this;
			this.Principal.Watermark = this.Principal_Watermark;
			this.PageFooterBand1.Page = this.Principal;
			this.PageFooterBand1.Parent = this.Principal;
			this.Text36.Page = this.Principal;
			this.Text36.Parent = this.PageFooterBand1;
			this.Text26.Page = this.Principal;
			this.Text26.Parent = this.PageFooterBand1;
			this.ReportTitleBand1.Page = this.Principal;
			this.ReportTitleBand1.Parent = this.Principal;
			this.Text5.Page = this.Principal;
			this.Text5.Parent = this.ReportTitleBand1;
			this.Text22.Page = this.Principal;
			this.Text22.Parent = this.ReportTitleBand1;
			this.Text23.Page = this.Principal;
			this.Text23.Parent = this.ReportTitleBand1;
			this.Text29.Page = this.Principal;
			this.Text29.Parent = this.ReportTitleBand1;
			this.Text27.Page = this.Principal;
			this.Text27.Parent = this.ReportTitleBand1;
			this.Text1.Page = this.Principal;
			this.Text1.Parent = this.ReportTitleBand1;
			this.Text19.Page = this.Principal;
			this.Text19.Parent = this.ReportTitleBand1;
			this.HeaderBand1.Page = this.Principal;
			this.HeaderBand1.Parent = this.Principal;
			this.Text11.Page = this.Principal;
			this.Text11.Parent = this.HeaderBand1;
			this.Text4.Page = this.Principal;
			this.Text4.Parent = this.HeaderBand1;
			this.Text7.Page = this.Principal;
			this.Text7.Parent = this.HeaderBand1;
			this.Text25.Page = this.Principal;
			this.Text25.Parent = this.HeaderBand1;
			this.Text2.Page = this.Principal;
			this.Text2.Parent = this.HeaderBand1;
			this.Text3.Page = this.Principal;
			this.Text3.Parent = this.HeaderBand1;
			this.Text8.Page = this.Principal;
			this.Text8.Parent = this.HeaderBand1;
			this.Text13.Page = this.Principal;
			this.Text13.Parent = this.HeaderBand1;
			this.Text28.Page = this.Principal;
			this.Text28.Parent = this.HeaderBand1;
			this.Text30.Page = this.Principal;
			this.Text30.Parent = this.HeaderBand1;
			this.Text31.Page = this.Principal;
			this.Text31.Parent = this.HeaderBand1;
			this.Text32.Page = this.Principal;
			this.Text32.Parent = this.HeaderBand1;
			this.Text33.Page = this.Principal;
			this.Text33.Parent = this.HeaderBand1;
			this.GroupHeaderBand1.Page = this.Principal;
			this.GroupHeaderBand1.Parent = this.Principal;
			this.Text10.Page = this.Principal;
			this.Text10.Parent = this.GroupHeaderBand1;
			this.Text12.Page = this.Principal;
			this.Text12.Parent = this.GroupHeaderBand1;
			this.GroupHeaderBand2.Page = this.Principal;
			this.GroupHeaderBand2.Parent = this.Principal;
			this.Text14.Page = this.Principal;
			this.Text14.Parent = this.GroupHeaderBand2;
			this.Text15.Page = this.Principal;
			this.Text15.Parent = this.GroupHeaderBand2;
			this.GroupHeaderBand3.Page = this.Principal;
			this.GroupHeaderBand3.Parent = this.Principal;
			this.Text16.Page = this.Principal;
			this.Text16.Parent = this.GroupHeaderBand3;
			this.Text17.Page = this.Principal;
			this.Text17.Parent = this.GroupHeaderBand3;
			// The data band and its text cells hang directly off the page. The cuenta and
			// descripcion cells are bound to the data band so they repeat once per account row.
			this.DataFuenteDeDatos1.Page = this.Principal;
			this.DataFuenteDeDatos1.Parent = this.Principal;
			this.DataFuenteDeDatos1_cuenta.Page = this.Principal;
			this.DataFuenteDeDatos1_cuenta.Parent = this.DataFuenteDeDatos1;
			this.DataFuenteDeDatos1_descripcion.Page = this.Principal;
			this.DataFuenteDeDatos1_descripcion.Parent = this.DataFuenteDeDatos1;
			this.Text6.Page = this.Principal;
			this.Text6.Parent = this.DataFuenteDeDatos1;
			this.Text9.Page = this.Principal;
			this.Text9.Parent = this.DataFuenteDeDatos1;
			this.Text18.Page = this.Principal;
			this.Text18.Parent = this.DataFuenteDeDatos1;
			this.Text20.Page = this.Principal;
			this.Text20.Parent = this.DataFuenteDeDatos1;
			this.Text21.Page = this.Principal;
			this.Text21.Parent = this.DataFuenteDeDatos1;
			this.Text24.Page = this.Principal;
			this.Text24.Parent = this.DataFuenteDeDatos1;
			this.Text34.Page = this.Principal;
			this.Text34.Parent = this.DataFuenteDeDatos1;
			this.Text35.Page = this.Principal;
			this.Text35.Parent = this.DataFuenteDeDatos1;
			this.GroupFooterBand3.Page = this.Principal;
			this.GroupFooterBand3.Parent = this.Principal;
			this.Text39.Page = this.Principal;
			this.Text39.Parent = this.GroupFooterBand3;
			this.Text41.Page = this.Principal;
			this.Text41.Parent = this.GroupFooterBand3;
			this.Text37.Page = this.Principal;
			this.Text37.Parent = this.GroupFooterBand3;
			this.Text38.Page = this.Principal;
			this.Text38.Parent = this.GroupFooterBand3;
			this.Text40.Page = this.Principal;
			this.Text40.Parent = this.GroupFooterBand3;
			this.Text42.Page = this.Principal;
			this.Text42.Parent = this.GroupFooterBand3;
			this.Text43.Page = this.Principal;
			this.Text43.Parent = this.GroupFooterBand3;
			this.Text44.Page = this.Principal;
			this.Text44.Parent = this.GroupFooterBand3;
			this.Text45.Page = this.Principal;
			this.Text45.Parent = this.GroupFooterBand3;
			// GroupHeaderBand3 has begin, rendering and end hooks. Its group boundaries are where
			// the footer subtotals in GroupFooterBand3 start and stop accumulating.
			this.GroupHeaderBand3.BeginRender += new System.EventHandler(this.GroupHeaderBand3__BeginRender);
			this.GroupHeaderBand3.EndRender += new System.EventHandler(this.GroupHeaderBand3__EndRender);
			this.GroupHeaderBand3.Rendering += new System.EventHandler(this.GroupHeaderBand3__Rendering);
			// This runs once after the whole report has finished rendering, after all bands and
			// totals are produced.
			this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
			// The eight subtotal objects are listed here so the engine can find, reset and
			// accumulate them while rendering. A total that is used in a footer text but is left
			// out of this array is not computed. Keep each entry in step with the matching Text
			// component in GroupFooterBand3.
			this.AggregateFunctions = new object[] {
        this.Text41_Sum,
        this.Text37_Sum,
        this.Text38_Sum,
        this.Text40_Sum,
        this.Text42_Sum,
        this.Text43_Sum,
        this.Text44_Sum,
        this.Text45_Sum};
			// Each list is cleared before it is filled. If this method runs again on the same
			// instance, the components are not added twice and do not print twice.
			this.PageFooterBand1.Components.Clear();
			this.PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text36,
            this.Text26});
			this.ReportTitleBand1.Components.Clear();
			this.ReportTitleBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text5,
            this.Text22,
            this.Text23,
            this.Text29,
            this.Text27,
            this.Text1,
            this.Text19});
			this.HeaderBand1.Components.Clear();
			this.HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text11,
            this.Text4,
            this.Text7,
            this.Text25,
            this.Text2,
            this.Text3,
            this.Text8,
            this.Text13,
            this.Text28,
            this.Text30,
            this.Text31,
            this.Text32,
            this.Text33});
			this.GroupHeaderBand1.Components.Clear();
			this.GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text10,
            this.Text12});
			this.GroupHeaderBand2.Components.Clear();
			this.GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text14,
            this.Text15});
			this.GroupHeaderBand3.Components.Clear();
			this.GroupHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text16,
            this.Text17});
			this.DataFuenteDeDatos1.Components.Clear();
			this.DataFuenteDeDatos1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.DataFuenteDeDatos1_cuenta,
            this.DataFuenteDeDatos1_descripcion,
            this.Text6,
            this.Text9,
            this.Text18,
            this.Text20,
            this.Text21,
            this.Text24,
            this.Text34,
            this.Text35});
			// GroupFooterBand3 holds the label and the eight subtotal cells. The order here is the
			// drawing order, not the column order. Position comes from each ClientRectangle.
			this.GroupFooterBand3.Components.Clear();
			this.GroupFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text39,
            this.Text41,
            this.Text37,
            this.Text38,
            this.Text40,
            this.Text42,
            this.Text43,
            this.Text44,
            this.Text45});
			// Band order on the page follows the normal flow of page footer, title, column header,
			// three nested group headers, data rows and group footer. GroupHeaderBand1 to 3 nest
			// in that order, so moving one changes which level each subtotal breaks on.
			this.Principal.Components.Clear();
			this.Principal.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.PageFooterBand1,
            this.ReportTitleBand1,
            this.HeaderBand1,
            this.GroupHeaderBand1,
            this.GroupHeaderBand2,
            this.GroupHeaderBand3,
            this.DataFuenteDeDatos1,
            this.GroupFooterBand3});
			// The report has a single page. Everything renders on Principal and flows onto new
			// pages as data grows.
			this.Pages.Clear();
			this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
            this.Principal});
			// Column names and types must match what the command returns. A mismatch such as a
			// numeric column declared as string makes the value fail to bind or convert when the
			// source is filled. imagen1 is raw bytes for the header image.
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
            new Stimulsoft.Report.Dictionary.StiDataColumn("imagen1", "imagen1", "imagen1", typeof(byte[]))});
            this.DataSources.Add(this.sp_Registro_Sel);
            // DatosUnidadIni and DatosUnidadFin share the same two columns. They hold the start
            // and end of the business unit filter shown in the header.
            this.DatosUnidadIni.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.DataSources.Add(this.DatosUnidadIni);
            this.DatosUnidadFin.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.DataSources.Add(this.DatosUnidadFin);
            this.venUnidad.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.DataSources.Add(this.venUnidad);
            // Branch codes are declared as long here, while business unit ids are int. Expressions
            // that compare or pass these values must use the matching type.
            this.priSucursales.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("codsuc", "codsuc", "codsuc", typeof(long)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("nomsuc", "nomsuc", "nomsuc", typeof(string))});
            this.DataSources.Add(this.priSucursales);
            this.DatosSucursal.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("codsuc", "codsuc", "codsuc", typeof(long)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("nomsuc", "nomsuc", "nomsuc", typeof(string))});
            this.DataSources.Add(this.DatosSucursal);
            // The amount columns are decimal so sums over many rows keep exact cents with no
            // floating point rounding. The trailing int columns carry the account hierarchy levels
            // used to group the rows.
            this.sp_ConBalanceGeneral.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("Debitos", "Debitos", "Debitos", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("Creditos", "Creditos", "Creditos", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("Deudor", "Deudor", "Deudor", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("Acreedor", "Acreedor", "Acreedor", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("Activo", "Activo", "Activo", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("Pasivo", "Pasivo", "Pasivo", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("Perdida", "Perdida", "Perdida", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("Ganancia", "Ganancia", "Ganancia", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("TipoNaturaleza", "TipoNaturaleza", "TipoNaturaleza", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("naturaleza", "naturaleza", "naturaleza", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("clase", "clase", "clase", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("subclase", "subclase", "subclase", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("imputacion", "imputacion", "imputacion", typeof(int))});
            // The parameter names must match the stored procedure's own parameter names exactly,
            // or the call fails. Their values are supplied when the command is built.
            this.sp_ConBalanceGeneral.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
            new Stimulsoft.Report.Dictionary.StiDataParameter("@solosaldo", 8, 0),
            new Stimulsoft.Report.Dictionary.StiDataParameter("@solomov", 8, 0)});
            this.DataSources.Add(this.sp_ConBalanceGeneral);
			// As a stored procedure source, the command text is the procedure name and not a
			// SELECT. The declared parameters are passed as procedure arguments.
			this.sp_ConBalanceGeneral.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // Every source in the dictionary reaches the server through this named connection. The
            // name given here is the one each data source must refer to.
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("CONECCIONAPRIXUS", "CONECCIONAPRIXUS", @"Initial Catalog=Prixus_00000000;Integrated Security=False;Data Source=db-server.example\SQLEXPRESS;Persist Security Info=True", false));
            // Each Connecting handler builds the SQL command text just before its source is
            // opened. This lets the filters chosen at run time reach the query. Without a handler
            // a source keeps whatever command text it already had.
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            this.DatosUnidadIni.Connecting += new System.EventHandler(this.GetDatosUnidadIni_SqlCommand);
            this.DatosUnidadFin.Connecting += new System.EventHandler(this.GetDatosUnidadFin_SqlCommand);
            this.venUnidad.Connecting += new System.EventHandler(this.GetvenUnidad_SqlCommand);
            this.priSucursales.Connecting += new System.EventHandler(this.GetpriSucursales_SqlCommand);
            this.DatosSucursal.Connecting += new System.EventHandler(this.GetDatosSucursal_SqlCommand);
            // The main balance source is filled last among the subscriptions. Its query text is
            // set in its own handler, independent of the header sources above.
            this.sp_ConBalanceGeneral.Connecting += new System.EventHandler(this.Getsp_ConBalanceGeneral_SqlCommand);
        }
		#endregion

    }
}
