namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report  : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Continues component setup begun in the previous InitializeComponent step and hands off
        /// to InitializeComponent9 at the end. Every component used here must already be
        /// constructed, so this step has to keep its place in the chain.
        /// </summary>
        public void InitializeComponent8()
		{
			// Text291 was constructed in the previous step. Only its remaining properties are set
			// here.
			this.Text291.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			// Numbers here show no decimals, with "." as the thousands separator and a blank for
			// null. For example, 1234567 prints as "1.234.567". Every total cell in this step uses
			// the same format, so footer and summary columns line up.
			this.Text291.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text291.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

			// Text292, Text293 and Text294 sit side by side at x = 17.2, 19.2 and 21.2, each 2
			// wide. Changing one width or offset means shifting the others to keep the columns
			// aligned with the header and data bands.
			this.Text292 = new Stimulsoft.Report.Components.StiText();
			this.Text292.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2, 0, 2, 0.4);
			this.Text292.Guid = "2eee23b9039d47bb8e762a372fec336e";
			this.Text292.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			this.Text292.Name = "Text292";
			this.Text292.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text292__GetValue);
			// Totals type lets the engine accumulate this cell over the group. Its value comes
			// from Text292__GetValue.
			this.Text292.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
			this.Text292.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text292.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text292.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text292.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
			this.Text292.Indicator = null;
			this.Text292.Interaction = null;
			this.Text292.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text292.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text292.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text292.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);


			this.Text293 = new Stimulsoft.Report.Components.StiText();
			this.Text293.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.2, 0, 2, 0.4);
			this.Text293.Guid = "621d8dbe765048c7b3994797ba96f45b";
			this.Text293.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			this.Text293.Name = "Text293";
			this.Text293.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text293__GetValue);
			this.Text293.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
			this.Text293.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text293.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text293.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text293.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
			this.Text293.Indicator = null;
			this.Text293.Interaction = null;
			this.Text293.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text293.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text293.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text293.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);


			this.Text294 = new Stimulsoft.Report.Components.StiText();
			this.Text294.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.2, 0, 2, 0.4);
			this.Text294.Guid = "408ce7513ca344e9b66bf71e6ec41f90";
			this.Text294.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			this.Text294.Name = "Text294";
			this.Text294.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text294__GetValue);
			// Unlike its two neighbours, this cell is an Expression rather than Totals. Its value
			// is computed in Text294__GetValue, not accumulated by the engine.
			this.Text294.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text294.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text294.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text294.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text294.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
			this.Text294.Indicator = null;
			this.Text294.Interaction = null;
			this.Text294.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text294.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text294.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text294.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

			// Set after GroupFooterBand25's children are configured. The band was created in the
			// previous step.
			this.GroupFooterBand25.Interaction = null;


			// Grand-total band for the PorUniNeg page. It is printed once at the end of the report
			// data.
			this.ReportSummaryBand6 = new Stimulsoft.Report.Components.StiReportSummaryBand();
			// The band is 26.9 wide, a shade wider than the 26.8 label inside it, so the label's
			// top border stays within the band.
			this.ReportSummaryBand6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 18.8, 26.9, 0.6);
			this.ReportSummaryBand6.Guid = "acdcf69fcb3f4534ad4094de37632123";
			this.ReportSummaryBand6.Name = "ReportSummaryBand6";
			this.ReportSummaryBand6.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.ReportSummaryBand6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);


			this.Text277 = new Stimulsoft.Report.Components.StiText();
			// This label spans the full band width at x = 0. The total cells placed at 17.2 and
			// beyond overlap it, so it must stay behind them in the z-order that parenting sets
			// later.
			this.Text277.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0, 26.8, 0.4);
			this.Text277.Guid = "d4e4feecf0ad45e2a3e252ed12725a4c";
			this.Text277.Name = "Text277";
			this.Text277.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text277__GetValue);
			this.Text277.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text277.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			// Only the top border is drawn, which rules a line above the grand totals.
			this.Text277.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.Top, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text277.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text277.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text277.Indicator = null;
			this.Text277.Interaction = null;
			this.Text277.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text277.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text277.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text277.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);


			this.Text278 = new Stimulsoft.Report.Components.StiText();
			// These cells reuse the column positions of the group footer totals (17.2, 19.2,
			// 21.2), so grand totals print under their subtotals.
			this.Text278.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2, 0, 2, 0.4);
			this.Text278.Guid = "bf4f2bebf05f432bba5b4ceb3b90629e";
			this.Text278.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			this.Text278.Name = "Text278";
			this.Text278.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text278__GetValue);
			this.Text278.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
			this.Text278.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text278.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text278.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text278.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
			this.Text278.Indicator = null;
			this.Text278.Interaction = null;
			this.Text278.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text278.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text278.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text278.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);


			this.Text279 = new Stimulsoft.Report.Components.StiText();
			this.Text279.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.2, 0, 2, 0.4);
			this.Text279.Guid = "11e5537d82b54a4bb33d741309439ac9";
			this.Text279.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			this.Text279.Name = "Text279";
			this.Text279.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text279__GetValue);
			this.Text279.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
			this.Text279.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text279.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text279.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text279.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
			this.Text279.Indicator = null;
			this.Text279.Interaction = null;
			this.Text279.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text279.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text279.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text279.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);


			this.Text280 = new Stimulsoft.Report.Components.StiText();
			this.Text280.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.2, 0, 2, 0.4);
			this.Text280.Guid = "81c746170cb141d1a04e78264b673c19";
			this.Text280.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			this.Text280.Name = "Text280";
			this.Text280.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text280__GetValue);
			// Expression type, as with the group-level counterpart Text294. The value is computed
			// in Text280__GetValue rather than summed.
			this.Text280.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text280.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text280.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text280.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text280.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
			this.Text280.Indicator = null;
			this.Text280.Interaction = null;
			this.Text280.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
			this.Text280.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text280.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
			this.Text280.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

			this.ReportSummaryBand6.Interaction = null;

			// PorUniNeg's construction began in the previous step. Only margins and nulls are
			// applied here, before the page is attached to the report further down.
			this.PorUniNeg.ExcelSheetValue = null;
			this.PorUniNeg.Interaction = null;
			// A margin of 0.5 on each side. The 26.9-wide bands must fit inside the page width
			// minus these margins.
			this.PorUniNeg.Margins = new Stimulsoft.Report.Components.StiMargins(0.5, 0.5, 0.5, 0.5);


			// The watermark is created here but only bound to the page later, where
			// PorUniNeg.Watermark is assigned.
			this.PorUniNeg_Watermark = new Stimulsoft.Report.Components.StiWatermark();
			this.PorUniNeg_Watermark.Font = new System.Drawing.Font("Arial", 100);
			this.PorUniNeg_Watermark.Image = null;
			// Alpha 50 out of 255 makes the black watermark text faint, so it does not hide the
			// data printed over it.
			this.PorUniNeg_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(50)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0))))));


			// The report's PrinterSettings points at this same instance. Changes made through
			// either reference reach the same object.
			this.Report_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
			this.PrinterSettings = this.Report_PrinterSettings;


			// From here on each page is bound to the report and each band and text is given its
			// Page and Parent. A component with no Parent is never rendered. A component parented
			// to the wrong band prints in the wrong section.
			this.Por_Cuenta_Vertical_Resumida.Report = this;
			this.Por_Cuenta_Vertical_Resumida.Watermark = this.Por_Cuenta_Vertical_Resumida_Watermark;


			// Page and Parent are both the page for bands. For texts, Parent is the containing
			// band while Page stays the page.
			this.PageHeaderBand5.Page = this.Por_Cuenta_Vertical_Resumida;
			this.PageHeaderBand5.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.Text39.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text39.Parent = this.PageHeaderBand5;


			this.Text40.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text40.Parent = this.PageHeaderBand5;


			this.Text42.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text42.Parent = this.PageHeaderBand5;


			this.Text43.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text43.Parent = this.PageHeaderBand5;


			this.Text57.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text57.Parent = this.PageHeaderBand5;


			this.Text58.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text58.Parent = this.PageHeaderBand5;


			this.Text59.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text59.Parent = this.PageHeaderBand5;


			this.Text63.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text63.Parent = this.PageHeaderBand5;


			this.PageFooterBand5.Page = this.Por_Cuenta_Vertical_Resumida;
			this.PageFooterBand5.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.Text84.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text84.Parent = this.PageFooterBand5;


			this.Text85.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text85.Parent = this.PageFooterBand5;


			this.Text86.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text86.Parent = this.PageFooterBand5;


			// Group headers 17 to 20 are listed outer to inner. Their footers below are listed 20
			// to 17, so each footer closes its group in nesting order. Reordering either list
			// changes which group a footer belongs to.
			this.GroupHeaderBand17.Page = this.Por_Cuenta_Vertical_Resumida;
			this.GroupHeaderBand17.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.Text87.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text87.Parent = this.GroupHeaderBand17;


			this.Text88.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text88.Parent = this.GroupHeaderBand17;


			this.Text89.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text89.Parent = this.GroupHeaderBand17;


			this.GroupHeaderBand18.Page = this.Por_Cuenta_Vertical_Resumida;
			this.GroupHeaderBand18.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.GroupHeaderBand19.Page = this.Por_Cuenta_Vertical_Resumida;
			this.GroupHeaderBand19.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.GroupHeaderBand20.Page = this.Por_Cuenta_Vertical_Resumida;
			this.GroupHeaderBand20.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.HeaderBand7.Page = this.Por_Cuenta_Vertical_Resumida;
			this.HeaderBand7.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.Text90.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text90.Parent = this.HeaderBand7;


			this.Text91.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text91.Parent = this.HeaderBand7;


			this.Text93.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text93.Parent = this.HeaderBand7;


			this.Text94.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text94.Parent = this.HeaderBand7;


			this.Text95.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text95.Parent = this.HeaderBand7;


			this.Text92.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text92.Parent = this.HeaderBand7;


			this.DataBand5.Page = this.Por_Cuenta_Vertical_Resumida;
			this.DataBand5.Parent = this.Por_Cuenta_Vertical_Resumida;


			// Footers are added innermost first to mirror the header nesting. GroupFooterBand20
			// closes GroupHeaderBand20.
			this.GroupFooterBand20.Page = this.Por_Cuenta_Vertical_Resumida;
			this.GroupFooterBand20.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.GroupFooterBand19.Page = this.Por_Cuenta_Vertical_Resumida;
			this.GroupFooterBand19.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.GroupFooterBand18.Page = this.Por_Cuenta_Vertical_Resumida;
			this.GroupFooterBand18.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.Text118.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text118.Parent = this.GroupFooterBand18;


			this.Text119.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text119.Parent = this.GroupFooterBand18;


			this.Text120.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text120.Parent = this.GroupFooterBand18;


			this.Text121.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text121.Parent = this.GroupFooterBand18;


			this.Text122.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text122.Parent = this.GroupFooterBand18;


			this.Text123.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text123.Parent = this.GroupFooterBand18;


			this.Text117.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text117.Parent = this.GroupFooterBand18;


			this.GroupFooterBand17.Page = this.Por_Cuenta_Vertical_Resumida;
			this.GroupFooterBand17.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.Text125.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text125.Parent = this.GroupFooterBand17;


			this.Text126.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text126.Parent = this.GroupFooterBand17;


			this.Text128.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text128.Parent = this.GroupFooterBand17;


			this.Text127.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text127.Parent = this.GroupFooterBand17;


			// Grand totals for the summarised account layout. They are parented to the page, not
			// to a group footer, so they print once.
			this.ReportSummaryBand5.Page = this.Por_Cuenta_Vertical_Resumida;
			this.ReportSummaryBand5.Parent = this.Por_Cuenta_Vertical_Resumida;


			this.Text140.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text140.Parent = this.ReportSummaryBand5;


			this.Text141.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text141.Parent = this.ReportSummaryBand5;


			this.Text151.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text151.Parent = this.ReportSummaryBand5;

			this.Text150.Page = this.Por_Cuenta_Vertical_Resumida;
			this.Text150.Parent = this.ReportSummaryBand5;


			// The detailed tax-ID layout. Its bands follow the same header, group, data, footer
			// and summary order as the other pages.
			this.PorRutVertical.Report = this;
			this.PorRutVertical.Watermark = this.PorRutVertical_Watermark;


			this.PageHeaderBand3.Page = this.PorRutVertical;
			this.PageHeaderBand3.Parent = this.PorRutVertical;


			this.Text3.Page = this.PorRutVertical;
			this.Text3.Parent = this.PageHeaderBand3;


			this.Text81.Page = this.PorRutVertical;
			this.Text81.Parent = this.PageHeaderBand3;


			this.Text82.Page = this.PorRutVertical;
			this.Text82.Parent = this.PageHeaderBand3;


			this.Text96.Page = this.PorRutVertical;
			this.Text96.Parent = this.PageHeaderBand3;


			this.Text97.Page = this.PorRutVertical;
			this.Text97.Parent = this.PageHeaderBand3;


			this.Text98.Page = this.PorRutVertical;
			this.Text98.Parent = this.PageHeaderBand3;


			this.Text73.Page = this.PorRutVertical;
			this.Text73.Parent = this.PageHeaderBand3;


			this.Text80.Page = this.PorRutVertical;
			this.Text80.Parent = this.PageHeaderBand3;


			this.PageFooterBand3.Page = this.PorRutVertical;
			this.PageFooterBand3.Parent = this.PorRutVertical;


			this.Text99.Page = this.PorRutVertical;
			this.Text99.Parent = this.PageFooterBand3;


			this.Text100.Page = this.PorRutVertical;
			this.Text100.Parent = this.PageFooterBand3;


			this.Text101.Page = this.PorRutVertical;
			this.Text101.Parent = this.PageFooterBand3;


			this.GroupHeaderBand9.Page = this.PorRutVertical;
			this.GroupHeaderBand9.Parent = this.PorRutVertical;


			this.Text105.Page = this.PorRutVertical;
			this.Text105.Parent = this.GroupHeaderBand9;


			this.Text106.Page = this.PorRutVertical;
			this.Text106.Parent = this.GroupHeaderBand9;


			this.Text107.Page = this.PorRutVertical;
			this.Text107.Parent = this.GroupHeaderBand9;


			this.GroupHeaderBand10.Page = this.PorRutVertical;
			this.GroupHeaderBand10.Parent = this.PorRutVertical;


			this.Text109.Page = this.PorRutVertical;
			this.Text109.Parent = this.GroupHeaderBand10;


			this.Text111.Page = this.PorRutVertical;
			this.Text111.Parent = this.GroupHeaderBand10;


			this.Text112.Page = this.PorRutVertical;
			this.Text112.Parent = this.GroupHeaderBand10;


			this.HeaderBand4.Page = this.PorRutVertical;
			this.HeaderBand4.Parent = this.PorRutVertical;


			this.Text113.Page = this.PorRutVertical;
			this.Text113.Parent = this.HeaderBand4;


			this.Text114.Page = this.PorRutVertical;
			this.Text114.Parent = this.HeaderBand4;


			this.Text133.Page = this.PorRutVertical;
			this.Text133.Parent = this.HeaderBand4;


			this.Text134.Page = this.PorRutVertical;
			this.Text134.Parent = this.HeaderBand4;


			this.Text135.Page = this.PorRutVertical;
			this.Text135.Parent = this.HeaderBand4;


			this.Text136.Page = this.PorRutVertical;
			this.Text136.Parent = this.HeaderBand4;


			this.Text137.Page = this.PorRutVertical;
			this.Text137.Parent = this.HeaderBand4;


			this.Text142.Page = this.PorRutVertical;
			this.Text142.Parent = this.HeaderBand4;


			this.Text143.Page = this.PorRutVertical;
			this.Text143.Parent = this.HeaderBand4;


			this.Text157.Page = this.PorRutVertical;
			this.Text157.Parent = this.HeaderBand4;


			this.Text158.Page = this.PorRutVertical;
			this.Text158.Parent = this.HeaderBand4;


			this.Text172.Page = this.PorRutVertical;
			this.Text172.Parent = this.HeaderBand4;


			this.GroupHeaderBand11.Page = this.PorRutVertical;
			this.GroupHeaderBand11.Parent = this.PorRutVertical;


			this.GroupHeaderBand12.Page = this.PorRutVertical;
			this.GroupHeaderBand12.Parent = this.PorRutVertical;


			this.DataBand1.Page = this.PorRutVertical;
			this.DataBand1.Parent = this.PorRutVertical;


			this.Text144.Page = this.PorRutVertical;
			this.Text144.Parent = this.DataBand1;


			// The Interaction is attached before parenting. The cell keeps the interaction object
			// built in an earlier step, which the drill-down or click behaviour depends on.
			this.Text145.Interaction = this.Text145_Interaction;
			this.Text145.Page = this.PorRutVertical;
			this.Text145.Parent = this.DataBand1;


			this.Text146.Page = this.PorRutVertical;
			this.Text146.Parent = this.DataBand1;


			this.Text147.Page = this.PorRutVertical;
			this.Text147.Parent = this.DataBand1;


			this.Text153.Page = this.PorRutVertical;
			this.Text153.Parent = this.DataBand1;


			this.Text148.Page = this.PorRutVertical;
			this.Text148.Parent = this.DataBand1;


			this.Text149.Page = this.PorRutVertical;
			this.Text149.Parent = this.DataBand1;


			this.Text171.Page = this.PorRutVertical;
			this.Text171.Parent = this.DataBand1;


			this.Text173.Interaction = this.Text173_Interaction;
			this.Text173.Page = this.PorRutVertical;
			this.Text173.Parent = this.DataBand1;


			this.Text174.Interaction = this.Text174_Interaction;
			this.Text174.Page = this.PorRutVertical;
			this.Text174.Parent = this.DataBand1;


			this.Text175.Page = this.PorRutVertical;
			this.Text175.Parent = this.DataBand1;


			// GroupFooterBand9 and 10 hold no texts in this step, yet they still need a Page and
			// Parent to close their groups.
			this.GroupFooterBand9.Page = this.PorRutVertical;
			this.GroupFooterBand9.Parent = this.PorRutVertical;


			this.GroupFooterBand10.Page = this.PorRutVertical;
			this.GroupFooterBand10.Parent = this.PorRutVertical;


			this.GroupFooterBand11.Page = this.PorRutVertical;
			this.GroupFooterBand11.Parent = this.PorRutVertical;


			this.Text160.Page = this.PorRutVertical;
			this.Text160.Parent = this.GroupFooterBand11;


			this.Text161.Page = this.PorRutVertical;
			this.Text161.Parent = this.GroupFooterBand11;


			this.Text176.Page = this.PorRutVertical;
			this.Text176.Parent = this.GroupFooterBand11;


			this.Text159.Page = this.PorRutVertical;
			this.Text159.Parent = this.GroupFooterBand11;


			this.GroupFooterBand12.Page = this.PorRutVertical;
			this.GroupFooterBand12.Parent = this.PorRutVertical;


			this.Text163.Page = this.PorRutVertical;
			this.Text163.Parent = this.GroupFooterBand12;


			this.Text164.Page = this.PorRutVertical;
			this.Text164.Parent = this.GroupFooterBand12;


			this.Text165.Page = this.PorRutVertical;
			this.Text165.Parent = this.GroupFooterBand12;


			this.Text177.Page = this.PorRutVertical;
			this.Text177.Parent = this.GroupFooterBand12;


			this.ReportSummaryBand3.Page = this.PorRutVertical;
			this.ReportSummaryBand3.Parent = this.PorRutVertical;


			this.Text167.Page = this.PorRutVertical;
			this.Text167.Parent = this.ReportSummaryBand3;


			this.Text168.Page = this.PorRutVertical;
			this.Text168.Parent = this.ReportSummaryBand3;


			this.Text169.Page = this.PorRutVertical;
			this.Text169.Parent = this.ReportSummaryBand3;


			this.Text178.Page = this.PorRutVertical;
			this.Text178.Parent = this.ReportSummaryBand3;


			// GroupHeaderBand21 is added after the summary band. Component order on the page
			// affects rendering order, so keep it after ReportSummaryBand3 unless the layout is
			// checked again.
			this.GroupHeaderBand21.Page = this.PorRutVertical;
			this.GroupHeaderBand21.Parent = this.PorRutVertical;


			this.Text318.Page = this.PorRutVertical;
			this.Text318.Parent = this.GroupHeaderBand21;


			this.Text319.Page = this.PorRutVertical;
			this.Text319.Parent = this.GroupHeaderBand21;


			this.PorUniNegVertical.Report = this;
			this.PorUniNegVertical.Watermark = this.PorUniNegVertical_Watermark;


			this.PageHeaderBand4.Page = this.PorUniNegVertical;
			this.PageHeaderBand4.Parent = this.PorUniNegVertical;


			this.Text124.Page = this.PorUniNegVertical;
			this.Text124.Parent = this.PageHeaderBand4;


			this.Text138.Page = this.PorUniNegVertical;
			this.Text138.Parent = this.PageHeaderBand4;


			this.Text139.Page = this.PorUniNegVertical;
			this.Text139.Parent = this.PageHeaderBand4;


			this.Text152.Page = this.PorUniNegVertical;
			this.Text152.Parent = this.PageHeaderBand4;


			this.Text156.Page = this.PorUniNegVertical;
			this.Text156.Parent = this.PageHeaderBand4;


			this.Text162.Page = this.PorUniNegVertical;
			this.Text162.Parent = this.PageHeaderBand4;


			this.Text166.Page = this.PorUniNegVertical;
			this.Text166.Parent = this.PageHeaderBand4;


			this.Text170.Page = this.PorUniNegVertical;
			this.Text170.Parent = this.PageHeaderBand4;


			this.PageFooterBand4.Page = this.PorUniNegVertical;
			this.PageFooterBand4.Parent = this.PorUniNegVertical;


			this.Text179.Page = this.PorUniNegVertical;
			this.Text179.Parent = this.PageFooterBand4;


			this.Text180.Page = this.PorUniNegVertical;
			this.Text180.Parent = this.PageFooterBand4;


			this.Text181.Page = this.PorUniNegVertical;
			this.Text181.Parent = this.PageFooterBand4;


			// GroupHeaderBand22 comes before GroupHeaderBand13 here. The order in which group
			// headers are added decides their nesting, so it is the outermost group on this page.
			this.GroupHeaderBand22.Page = this.PorUniNegVertical;
			this.GroupHeaderBand22.Parent = this.PorUniNegVertical;


			this.Text223.Page = this.PorUniNegVertical;
			this.Text223.Parent = this.GroupHeaderBand22;


			this.Text224.Page = this.PorUniNegVertical;
			this.Text224.Parent = this.GroupHeaderBand22;


			this.GroupHeaderBand13.Page = this.PorUniNegVertical;
			this.GroupHeaderBand13.Parent = this.PorUniNegVertical;


			this.Text182.Page = this.PorUniNegVertical;
			this.Text182.Parent = this.GroupHeaderBand13;


			this.Text183.Page = this.PorUniNegVertical;
			this.Text183.Parent = this.GroupHeaderBand13;


			this.Text184.Page = this.PorUniNegVertical;
			this.Text184.Parent = this.GroupHeaderBand13;


			this.GroupHeaderBand14.Page = this.PorUniNegVertical;
			this.GroupHeaderBand14.Parent = this.PorUniNegVertical;


			this.Text185.Page = this.PorUniNegVertical;
			this.Text185.Parent = this.GroupHeaderBand14;


			this.Text186.Page = this.PorUniNegVertical;
			this.Text186.Parent = this.GroupHeaderBand14;


			this.Text187.Page = this.PorUniNegVertical;
			this.Text187.Parent = this.GroupHeaderBand14;


			this.HeaderBand2.Page = this.PorUniNegVertical;
			this.HeaderBand2.Parent = this.PorUniNegVertical;


			this.Text188.Page = this.PorUniNegVertical;
			this.Text188.Parent = this.HeaderBand2;


			this.Text189.Page = this.PorUniNegVertical;
			this.Text189.Parent = this.HeaderBand2;


			this.Text190.Page = this.PorUniNegVertical;
			this.Text190.Parent = this.HeaderBand2;


			this.Text191.Page = this.PorUniNegVertical;
			this.Text191.Parent = this.HeaderBand2;


			this.Text192.Page = this.PorUniNegVertical;
			this.Text192.Parent = this.HeaderBand2;


			this.Text193.Page = this.PorUniNegVertical;
			this.Text193.Parent = this.HeaderBand2;


			this.Text194.Page = this.PorUniNegVertical;
			this.Text194.Parent = this.HeaderBand2;


			this.Text195.Page = this.PorUniNegVertical;
			this.Text195.Parent = this.HeaderBand2;


			this.Text196.Page = this.PorUniNegVertical;
			this.Text196.Parent = this.HeaderBand2;


			this.Text197.Page = this.PorUniNegVertical;
			this.Text197.Parent = this.HeaderBand2;


			this.Text198.Page = this.PorUniNegVertical;
			this.Text198.Parent = this.HeaderBand2;


			this.Text199.Page = this.PorUniNegVertical;
			this.Text199.Parent = this.HeaderBand2;


			this.Text325.Page = this.PorUniNegVertical;
			this.Text325.Parent = this.HeaderBand2;


			this.GroupHeaderBand15.Page = this.PorUniNegVertical;
			this.GroupHeaderBand15.Parent = this.PorUniNegVertical;


			this.GroupHeaderBand16.Page = this.PorUniNegVertical;
			this.GroupHeaderBand16.Parent = this.PorUniNegVertical;


			this.DataBand3.Page = this.PorUniNegVertical;
			this.DataBand3.Parent = this.PorUniNegVertical;


			this.Text200.Page = this.PorUniNegVertical;
			this.Text200.Parent = this.DataBand3;


			this.Text201.Interaction = this.Text201_Interaction;
			this.Text201.Page = this.PorUniNegVertical;
			this.Text201.Parent = this.DataBand3;


			this.Text202.Page = this.PorUniNegVertical;
			this.Text202.Parent = this.DataBand3;


			this.Text203.Page = this.PorUniNegVertical;
			this.Text203.Parent = this.DataBand3;


			this.Text204.Page = this.PorUniNegVertical;
			this.Text204.Parent = this.DataBand3;


			this.Text205.Page = this.PorUniNegVertical;
			this.Text205.Parent = this.DataBand3;


			this.Text206.Page = this.PorUniNegVertical;
			this.Text206.Parent = this.DataBand3;


			this.Text207.Page = this.PorUniNegVertical;
			this.Text207.Parent = this.DataBand3;


			this.Text208.Interaction = this.Text208_Interaction;
			this.Text208.Page = this.PorUniNegVertical;
			this.Text208.Parent = this.DataBand3;


			this.Text209.Interaction = this.Text209_Interaction;
			this.Text209.Page = this.PorUniNegVertical;
			this.Text209.Parent = this.DataBand3;


			this.Text210.Page = this.PorUniNegVertical;
			this.Text210.Parent = this.DataBand3;


			this.Text225.Page = this.PorUniNegVertical;
			this.Text225.Parent = this.DataBand3;


			this.GroupFooterBand13.Page = this.PorUniNegVertical;
			this.GroupFooterBand13.Parent = this.PorUniNegVertical;


			this.GroupFooterBand14.Page = this.PorUniNegVertical;
			this.GroupFooterBand14.Parent = this.PorUniNegVertical;


			this.GroupFooterBand15.Page = this.PorUniNegVertical;
			this.GroupFooterBand15.Parent = this.PorUniNegVertical;


			this.Text214.Page = this.PorUniNegVertical;
			this.Text214.Parent = this.GroupFooterBand15;


			this.Text211.Page = this.PorUniNegVertical;
			this.Text211.Parent = this.GroupFooterBand15;


			this.Text212.Page = this.PorUniNegVertical;
			this.Text212.Parent = this.GroupFooterBand15;


			this.Text213.Page = this.PorUniNegVertical;
			this.Text213.Parent = this.GroupFooterBand15;


			this.GroupFooterBand16.Page = this.PorUniNegVertical;
			this.GroupFooterBand16.Parent = this.PorUniNegVertical;


			this.Text215.Page = this.PorUniNegVertical;
			this.Text215.Parent = this.GroupFooterBand16;


			this.Text216.Page = this.PorUniNegVertical;
			this.Text216.Parent = this.GroupFooterBand16;


			this.Text217.Page = this.PorUniNegVertical;
			this.Text217.Parent = this.GroupFooterBand16;


			this.Text218.Page = this.PorUniNegVertical;
			this.Text218.Parent = this.GroupFooterBand16;


			// GroupFooterBand26 is added last among the footers, which pairs it with the outermost
			// header, GroupHeaderBand22.
			this.GroupFooterBand26.Page = this.PorUniNegVertical;
			this.GroupFooterBand26.Parent = this.PorUniNegVertical;


			this.Text320.Page = this.PorUniNegVertical;
			this.Text320.Parent = this.GroupFooterBand26;


			this.Text321.Page = this.PorUniNegVertical;
			this.Text321.Parent = this.GroupFooterBand26;


			this.Text322.Page = this.PorUniNegVertical;
			this.Text322.Parent = this.GroupFooterBand26;


			this.Text324.Page = this.PorUniNegVertical;
			this.Text324.Parent = this.GroupFooterBand26;


			this.ReportSummaryBand4.Page = this.PorUniNegVertical;
			this.ReportSummaryBand4.Parent = this.PorUniNegVertical;


			this.Text219.Page = this.PorUniNegVertical;
			this.Text219.Parent = this.ReportSummaryBand4;


			this.Text220.Page = this.PorUniNegVertical;
			this.Text220.Parent = this.ReportSummaryBand4;


			this.Text221.Page = this.PorUniNegVertical;
			this.Text221.Parent = this.ReportSummaryBand4;


			this.Text222.Page = this.PorUniNegVertical;
			this.Text222.Parent = this.ReportSummaryBand4;


			this.Por_Cuenta_Resumida.Report = this;
			this.Por_Cuenta_Resumida.Watermark = this.Por_Cuenta_Resumida_Watermark;


			this.PageHeaderBand2.Page = this.Por_Cuenta_Resumida;
			this.PageHeaderBand2.Parent = this.Por_Cuenta_Resumida;


			this.Text2.Page = this.Por_Cuenta_Resumida;
			this.Text2.Parent = this.PageHeaderBand2;


			this.Text5.Page = this.Por_Cuenta_Resumida;
			this.Text5.Parent = this.PageHeaderBand2;


			this.Text6.Page = this.Por_Cuenta_Resumida;
			this.Text6.Parent = this.PageHeaderBand2;


			this.Text7.Page = this.Por_Cuenta_Resumida;
			this.Text7.Parent = this.PageHeaderBand2;


			this.Text29.Page = this.Por_Cuenta_Resumida;
			this.Text29.Parent = this.PageHeaderBand2;


			this.Text35.Page = this.Por_Cuenta_Resumida;
			this.Text35.Parent = this.PageHeaderBand2;


			this.Text36.Page = this.Por_Cuenta_Resumida;
			this.Text36.Parent = this.PageHeaderBand2;


			this.Text38.Page = this.Por_Cuenta_Resumida;
			this.Text38.Parent = this.PageHeaderBand2;


			this.PageFooterBand2.Page = this.Por_Cuenta_Resumida;
			this.PageFooterBand2.Parent = this.Por_Cuenta_Resumida;


			this.Text65.Page = this.Por_Cuenta_Resumida;
			this.Text65.Parent = this.PageFooterBand2;


			this.Text155.Page = this.Por_Cuenta_Resumida;
			this.Text155.Parent = this.PageFooterBand2;


			this.Text154.Page = this.Por_Cuenta_Resumida;
			this.Text154.Parent = this.PageFooterBand2;


			this.GroupHeaderBand3.Page = this.Por_Cuenta_Resumida;
			this.GroupHeaderBand3.Parent = this.Por_Cuenta_Resumida;


			this.Text102.Page = this.Por_Cuenta_Resumida;
			this.Text102.Parent = this.GroupHeaderBand3;


			this.Text103.Page = this.Por_Cuenta_Resumida;
			this.Text103.Parent = this.GroupHeaderBand3;


			this.Text104.Page = this.Por_Cuenta_Resumida;
			this.Text104.Parent = this.GroupHeaderBand3;


			this.GroupHeaderBand4.Page = this.Por_Cuenta_Resumida;
			this.GroupHeaderBand4.Parent = this.Por_Cuenta_Resumida;


			this.GroupHeaderBand7.Page = this.Por_Cuenta_Resumida;
			this.GroupHeaderBand7.Parent = this.Por_Cuenta_Resumida;


			this.GroupHeaderBand8.Page = this.Por_Cuenta_Resumida;
			this.GroupHeaderBand8.Parent = this.Por_Cuenta_Resumida;


			this.HeaderBand3.Page = this.Por_Cuenta_Resumida;
			this.HeaderBand3.Parent = this.Por_Cuenta_Resumida;


			this.Text108.Page = this.Por_Cuenta_Resumida;
			this.Text108.Parent = this.HeaderBand3;


			this.Text110.Page = this.Por_Cuenta_Resumida;
			this.Text110.Parent = this.HeaderBand3;


			this.Text115.Page = this.Por_Cuenta_Resumida;
			this.Text115.Parent = this.HeaderBand3;


			this.Text116.Page = this.Por_Cuenta_Resumida;
			this.Text116.Parent = this.HeaderBand3;


			this.Text50.Page = this.Por_Cuenta_Resumida;
			this.Text50.Parent = this.HeaderBand3;


			this.Text51.Page = this.Por_Cuenta_Resumida;
			this.Text51.Parent = this.HeaderBand3;


			this.DataBand2.Page = this.Por_Cuenta_Resumida;
			this.DataBand2.Parent = this.Por_Cuenta_Resumida;


			this.GroupFooterBand8.Page = this.Por_Cuenta_Resumida;
			this.GroupFooterBand8.Parent = this.Por_Cuenta_Resumida;


			this.GroupFooterBand7.Page = this.Por_Cuenta_Resumida;
			this.GroupFooterBand7.Parent = this.Por_Cuenta_Resumida;


			this.GroupFooterBand4.Page = this.Por_Cuenta_Resumida;
			this.GroupFooterBand4.Parent = this.Por_Cuenta_Resumida;


			this.Text62.Page = this.Por_Cuenta_Resumida;
			this.Text62.Parent = this.GroupFooterBand4;


			this.Text61.Page = this.Por_Cuenta_Resumida;
			this.Text61.Parent = this.GroupFooterBand4;


			this.Text60.Page = this.Por_Cuenta_Resumida;
			this.Text60.Parent = this.GroupFooterBand4;


			this.Text79.Page = this.Por_Cuenta_Resumida;
			this.Text79.Parent = this.GroupFooterBand4;


			this.Text83.Page = this.Por_Cuenta_Resumida;
			this.Text83.Parent = this.GroupFooterBand4;


			this.Text75.Page = this.Por_Cuenta_Resumida;
			this.Text75.Parent = this.GroupFooterBand4;


			this.Text76.Page = this.Por_Cuenta_Resumida;
			this.Text76.Parent = this.GroupFooterBand4;


			this.GroupFooterBand3.Page = this.Por_Cuenta_Resumida;
			this.GroupFooterBand3.Parent = this.Por_Cuenta_Resumida;


			this.Text132.Page = this.Por_Cuenta_Resumida;
			this.Text132.Parent = this.GroupFooterBand3;


			this.Text129.Page = this.Por_Cuenta_Resumida;
			this.Text129.Parent = this.GroupFooterBand3;


			this.Text130.Page = this.Por_Cuenta_Resumida;
			this.Text130.Parent = this.GroupFooterBand3;


			this.Text131.Page = this.Por_Cuenta_Resumida;
			this.Text131.Parent = this.GroupFooterBand3;


			this.Text44.Page = this.Por_Cuenta_Resumida;
			this.Text44.Parent = this.GroupFooterBand3;


			this.ReportSummaryBand1.Page = this.Por_Cuenta_Resumida;
			this.ReportSummaryBand1.Parent = this.Por_Cuenta_Resumida;


			this.Text66.Page = this.Por_Cuenta_Resumida;
			this.Text66.Parent = this.ReportSummaryBand1;


			this.Text67.Page = this.Por_Cuenta_Resumida;
			this.Text67.Parent = this.ReportSummaryBand1;


			this.Text68.Page = this.Por_Cuenta_Resumida;
			this.Text68.Parent = this.ReportSummaryBand1;


			this.Text69.Page = this.Por_Cuenta_Resumida;
			this.Text69.Parent = this.ReportSummaryBand1;


			this.Text45.Page = this.Por_Cuenta_Resumida;
			this.Text45.Parent = this.ReportSummaryBand1;


			this.PorRut.Report = this;
			this.PorRut.Watermark = this.PorRut_Watermark;


			this.PageHeaderBand1.Page = this.PorRut;
			this.PageHeaderBand1.Parent = this.PorRut;


			this.Text1.Page = this.PorRut;
			this.Text1.Parent = this.PageHeaderBand1;


			this.Text4.Page = this.PorRut;
			this.Text4.Parent = this.PageHeaderBand1;


			this.Text19.Page = this.PorRut;
			this.Text19.Parent = this.PageHeaderBand1;


			this.Text22.Page = this.PorRut;
			this.Text22.Parent = this.PageHeaderBand1;


			this.Text23.Page = this.PorRut;
			this.Text23.Parent = this.PageHeaderBand1;


			this.Text27.Page = this.PorRut;
			this.Text27.Parent = this.PageHeaderBand1;


			this.Text41.Page = this.PorRut;
			this.Text41.Parent = this.PageHeaderBand1;


			this.Text37.Page = this.PorRut;
			this.Text37.Parent = this.PageHeaderBand1;


			this.PageFooterBand1.Page = this.PorRut;
			this.PageFooterBand1.Parent = this.PorRut;


			this.Text64.Page = this.PorRut;
			this.Text64.Parent = this.PageFooterBand1;

			this.Text77.Page = this.PorRut;
			this.Text77.Parent = this.PageFooterBand1;

			this.Text78.Page = this.PorRut;
			this.Text78.Parent = this.PageFooterBand1;


			this.GroupHeaderBand1.Page = this.PorRut;
			this.GroupHeaderBand1.Parent = this.PorRut;


			this.Text30.Page = this.PorRut;
			this.Text30.Parent = this.GroupHeaderBand1;


			this.Text26.Page = this.PorRut;
			this.Text26.Parent = this.GroupHeaderBand1;

			this.Text28.Page = this.PorRut;
			this.Text28.Parent = this.GroupHeaderBand1;


			this.GroupHeaderBand2.Page = this.PorRut;
			this.GroupHeaderBand2.Parent = this.PorRut;


			this.Text24.Page = this.PorRut;
			this.Text24.Parent = this.GroupHeaderBand2;


			this.Text25.Page = this.PorRut;
			this.Text25.Parent = this.GroupHeaderBand2;


			this.Text52.Page = this.PorRut;
			this.Text52.Parent = this.GroupHeaderBand2;


			this.HeaderBand1.Page = this.PorRut;
			this.HeaderBand1.Parent = this.PorRut;


			this.Text11.Page = this.PorRut;
			this.Text11.Parent = this.HeaderBand1;


			this.Text10.Page = this.PorRut;
			this.Text10.Parent = this.HeaderBand1;


			this.Text12.Page = this.PorRut;
			this.Text12.Parent = this.HeaderBand1;


			this.Text13.Page = this.PorRut;
			this.Text13.Parent = this.HeaderBand1;


			this.Text9.Page = this.PorRut;
			this.Text9.Parent = this.HeaderBand1;


			this.Text14.Page = this.PorRut;
			this.Text14.Parent = this.HeaderBand1;


			this.Text15.Page = this.PorRut;
			this.Text15.Parent = this.HeaderBand1;


			this.Text8.Page = this.PorRut;
			this.Text8.Parent = this.HeaderBand1;


			this.Text17.Page = this.PorRut;
			this.Text17.Parent = this.HeaderBand1;


			this.Text18.Page = this.PorRut;
			this.Text18.Parent = this.HeaderBand1;


			this.Text20.Page = this.PorRut;
			this.Text20.Parent = this.HeaderBand1;


			this.Text46.Page = this.PorRut;
			this.Text46.Parent = this.HeaderBand1;


			this.Text47.Page = this.PorRut;
			this.Text47.Parent = this.HeaderBand1;


			this.GroupHeaderBand5.Page = this.PorRut;
			this.GroupHeaderBand5.Parent = this.PorRut;


			this.GroupHeaderBand6.Page = this.PorRut;
			this.GroupHeaderBand6.Parent = this.PorRut;


			// On this page the data band is named after the data source, and its field texts are
			// parented to it. They repeat once per row.
			this.Datasp_conAnalisisCtaCte.Page = this.PorRut;
			this.Datasp_conAnalisisCtaCte.Parent = this.PorRut;


			// Cells named after fields of sp_conAnalisisCtaCte print that field for each row of
			// the data band.
			this.Datasp_conAnalisisCtaCte_fecha.Page = this.PorRut;
			this.Datasp_conAnalisisCtaCte_fecha.Parent = this.Datasp_conAnalisisCtaCte;


			// The document-number, document-name and document-reference cells carry interactions.
			// Keep them assigned when renaming or moving these cells.
			this.Datasp_conAnalisisCtaCte_numero.Interaction = this.Datasp_conAnalisisCtaCte_numero_Interaction;
			this.Datasp_conAnalisisCtaCte_numero.Page = this.PorRut;
			this.Datasp_conAnalisisCtaCte_numero.Parent = this.Datasp_conAnalisisCtaCte;


			this.Datasp_conAnalisisCtaCte_TipoComprobante.Page = this.PorRut;
			this.Datasp_conAnalisisCtaCte_TipoComprobante.Parent = this.Datasp_conAnalisisCtaCte;


			this.Datasp_conAnalisisCtaCte_glosa_linea.Page = this.PorRut;
			this.Datasp_conAnalisisCtaCte_glosa_linea.Parent = this.Datasp_conAnalisisCtaCte;


			this.Datasp_conAnalisisCtaCte_debe.Page = this.PorRut;
			this.Datasp_conAnalisisCtaCte_debe.Parent = this.Datasp_conAnalisisCtaCte;


			this.Datasp_conAnalisisCtaCte_haber.Page = this.PorRut;
			this.Datasp_conAnalisisCtaCte_haber.Parent = this.Datasp_conAnalisisCtaCte;


			this.Datasp_conAnalisisCtaCte_NombreDocto.Interaction = this.Datasp_conAnalisisCtaCte_NombreDocto_Interaction;
			this.Datasp_conAnalisisCtaCte_NombreDocto.Page = this.PorRut;
			this.Datasp_conAnalisisCtaCte_NombreDocto.Parent = this.Datasp_conAnalisisCtaCte;


			this.Datasp_conAnalisisCtaCte_num_docto.Interaction = this.Datasp_conAnalisisCtaCte_num_docto_Interaction;
			this.Datasp_conAnalisisCtaCte_num_docto.Page = this.PorRut;
			this.Datasp_conAnalisisCtaCte_num_docto.Parent = this.Datasp_conAnalisisCtaCte;


			this.Datasp_conAnalisisCtaCte_vencimiento.Page = this.PorRut;
			this.Datasp_conAnalisisCtaCte_vencimiento.Parent = this.Datasp_conAnalisisCtaCte;


			this.Text16.Page = this.PorRut;
			this.Text16.Parent = this.Datasp_conAnalisisCtaCte;


			this.Text21.Page = this.PorRut;
			this.Text21.Parent = this.Datasp_conAnalisisCtaCte;


			this.Text48.Page = this.PorRut;
			this.Text48.Parent = this.Datasp_conAnalisisCtaCte;


			this.Text49.Page = this.PorRut;
			this.Text49.Parent = this.Datasp_conAnalisisCtaCte;


			this.GroupFooterBand6.Page = this.PorRut;
			this.GroupFooterBand6.Parent = this.PorRut;


			this.GroupFooterBand5.Page = this.PorRut;
			this.GroupFooterBand5.Parent = this.PorRut;


			this.GroupFooterBand2.Page = this.PorRut;
			this.GroupFooterBand2.Parent = this.PorRut;


			this.Text56.Page = this.PorRut;
			this.Text56.Parent = this.GroupFooterBand2;


			this.Text53.Page = this.PorRut;
			this.Text53.Parent = this.GroupFooterBand2;


			this.Text54.Page = this.PorRut;
			this.Text54.Parent = this.GroupFooterBand2;


			this.Text55.Page = this.PorRut;
			this.Text55.Parent = this.GroupFooterBand2;


			this.GroupFooterBand1.Page = this.PorRut;
			this.GroupFooterBand1.Parent = this.PorRut;


			this.Text34.Page = this.PorRut;
			this.Text34.Parent = this.GroupFooterBand1;


			this.Text31.Page = this.PorRut;
			this.Text31.Parent = this.GroupFooterBand1;


			this.Text32.Page = this.PorRut;
			this.Text32.Parent = this.GroupFooterBand1;


			this.Text33.Page = this.PorRut;
			this.Text33.Parent = this.GroupFooterBand1;


			this.ReportSummaryBand2.Page = this.PorRut;
			this.ReportSummaryBand2.Parent = this.PorRut;


			this.Text70.Page = this.PorRut;
			this.Text70.Parent = this.ReportSummaryBand2;


			this.Text71.Page = this.PorRut;
			this.Text71.Parent = this.ReportSummaryBand2;


			this.Text72.Page = this.PorRut;
			this.Text72.Parent = this.ReportSummaryBand2;


			this.Text74.Page = this.PorRut;
			this.Text74.Parent = this.ReportSummaryBand2;


			this.PorUniNeg.Report = this;
			this.PorUniNeg.Watermark = this.PorUniNeg_Watermark;


			this.PageHeaderBand6.Page = this.PorUniNeg;
			this.PageHeaderBand6.Parent = this.PorUniNeg;


			this.Text226.Page = this.PorUniNeg;
			this.Text226.Parent = this.PageHeaderBand6;


			this.Text227.Page = this.PorUniNeg;
			this.Text227.Parent = this.PageHeaderBand6;


			this.Text228.Page = this.PorUniNeg;
			this.Text228.Parent = this.PageHeaderBand6;


			this.Text229.Page = this.PorUniNeg;
			this.Text229.Parent = this.PageHeaderBand6;


			this.Text230.Page = this.PorUniNeg;
			this.Text230.Parent = this.PageHeaderBand6;


			this.Text231.Page = this.PorUniNeg;
			this.Text231.Parent = this.PageHeaderBand6;


			this.Text232.Page = this.PorUniNeg;
			this.Text232.Parent = this.PageHeaderBand6;


			this.Text233.Page = this.PorUniNeg;
			this.Text233.Parent = this.PageHeaderBand6;


			this.PageFooterBand6.Page = this.PorUniNeg;
			this.PageFooterBand6.Parent = this.PorUniNeg;


			this.Text234.Page = this.PorUniNeg;
			this.Text234.Parent = this.PageFooterBand6;


			this.Text235.Page = this.PorUniNeg;
			this.Text235.Parent = this.PageFooterBand6;


			this.Text236.Page = this.PorUniNeg;
			this.Text236.Parent = this.PageFooterBand6;


			// GroupHeaderBand27 comes before 23 and 24, which makes it the outermost group on
			// PorUniNeg. GroupFooterBand25, added last among the footers, closes it.
			this.GroupHeaderBand27.Page = this.PorUniNeg;
			this.GroupHeaderBand27.Parent = this.PorUniNeg;


			this.Text289.Page = this.PorUniNeg;
			this.Text289.Parent = this.GroupHeaderBand27;


			this.Text290.Page = this.PorUniNeg;
			this.Text290.Parent = this.GroupHeaderBand27;


			this.GroupHeaderBand23.Page = this.PorUniNeg;
			this.GroupHeaderBand23.Parent = this.PorUniNeg;


			this.Text237.Page = this.PorUniNeg;
			this.Text237.Parent = this.GroupHeaderBand23;


			this.Text238.Page = this.PorUniNeg;
			this.Text238.Parent = this.GroupHeaderBand23;


			this.Text239.Page = this.PorUniNeg;
			this.Text239.Parent = this.GroupHeaderBand23;


			this.GroupHeaderBand24.Page = this.PorUniNeg;
			this.GroupHeaderBand24.Parent = this.PorUniNeg;


			this.Text240.Page = this.PorUniNeg;
			this.Text240.Parent = this.GroupHeaderBand24;


			this.Text241.Page = this.PorUniNeg;
			this.Text241.Parent = this.GroupHeaderBand24;


			this.Text242.Page = this.PorUniNeg;
			this.Text242.Parent = this.GroupHeaderBand24;


			this.HeaderBand5.Page = this.PorUniNeg;
			this.HeaderBand5.Parent = this.PorUniNeg;


			this.Text243.Page = this.PorUniNeg;
			this.Text243.Parent = this.HeaderBand5;


			this.Text244.Page = this.PorUniNeg;
			this.Text244.Parent = this.HeaderBand5;


			this.Text245.Page = this.PorUniNeg;
			this.Text245.Parent = this.HeaderBand5;


			this.Text246.Page = this.PorUniNeg;
			this.Text246.Parent = this.HeaderBand5;


			this.Text247.Page = this.PorUniNeg;
			this.Text247.Parent = this.HeaderBand5;


			this.Text248.Page = this.PorUniNeg;
			this.Text248.Parent = this.HeaderBand5;


			this.Text249.Page = this.PorUniNeg;
			this.Text249.Parent = this.HeaderBand5;


			this.Text250.Page = this.PorUniNeg;
			this.Text250.Parent = this.HeaderBand5;


			this.Text251.Page = this.PorUniNeg;
			this.Text251.Parent = this.HeaderBand5;


			this.Text252.Page = this.PorUniNeg;
			this.Text252.Parent = this.HeaderBand5;


			this.Text253.Page = this.PorUniNeg;
			this.Text253.Parent = this.HeaderBand5;


			this.Text254.Page = this.PorUniNeg;
			this.Text254.Parent = this.HeaderBand5;


			this.Text255.Page = this.PorUniNeg;
			this.Text255.Parent = this.HeaderBand5;


			this.GroupHeaderBand25.Page = this.PorUniNeg;
			this.GroupHeaderBand25.Parent = this.PorUniNeg;


			this.GroupHeaderBand26.Page = this.PorUniNeg;
			this.GroupHeaderBand26.Parent = this.PorUniNeg;


			this.DataBand4.Page = this.PorUniNeg;
			this.DataBand4.Parent = this.PorUniNeg;


			this.Text256.Page = this.PorUniNeg;
			this.Text256.Parent = this.DataBand4;


			this.Text257.Interaction = this.Text257_Interaction;
			this.Text257.Page = this.PorUniNeg;
			this.Text257.Parent = this.DataBand4;


			this.Text258.Page = this.PorUniNeg;
			this.Text258.Parent = this.DataBand4;


			this.Text259.Page = this.PorUniNeg;
			this.Text259.Parent = this.DataBand4;


			this.Text260.Page = this.PorUniNeg;
			this.Text260.Parent = this.DataBand4;


			this.Text261.Page = this.PorUniNeg;
			this.Text261.Parent = this.DataBand4;


			this.Text262.Interaction = this.Text262_Interaction;
			this.Text262.Page = this.PorUniNeg;
			this.Text262.Parent = this.DataBand4;


			this.Text263.Interaction = this.Text263_Interaction;
			this.Text263.Page = this.PorUniNeg;
			this.Text263.Parent = this.DataBand4;


			this.Text264.Page = this.PorUniNeg;
			this.Text264.Parent = this.DataBand4;


			this.Text265.Page = this.PorUniNeg;
			this.Text265.Parent = this.DataBand4;


			this.Text266.Page = this.PorUniNeg;
			this.Text266.Parent = this.DataBand4;


			this.Text267.Page = this.PorUniNeg;
			this.Text267.Parent = this.DataBand4;


			this.Text268.Page = this.PorUniNeg;
			this.Text268.Parent = this.DataBand4;


			this.GroupFooterBand21.Page = this.PorUniNeg;
			this.GroupFooterBand21.Parent = this.PorUniNeg;


			this.GroupFooterBand22.Page = this.PorUniNeg;
			this.GroupFooterBand22.Parent = this.PorUniNeg;


			this.GroupFooterBand23.Page = this.PorUniNeg;
			this.GroupFooterBand23.Parent = this.PorUniNeg;


			this.Text269.Page = this.PorUniNeg;
			this.Text269.Parent = this.GroupFooterBand23;


			this.Text270.Page = this.PorUniNeg;
			this.Text270.Parent = this.GroupFooterBand23;


			this.Text271.Page = this.PorUniNeg;
			this.Text271.Parent = this.GroupFooterBand23;


			this.Text272.Page = this.PorUniNeg;
			this.Text272.Parent = this.GroupFooterBand23;


			this.GroupFooterBand24.Page = this.PorUniNeg;
			this.GroupFooterBand24.Parent = this.PorUniNeg;


			this.Text273.Page = this.PorUniNeg;
			this.Text273.Parent = this.GroupFooterBand24;


			this.Text274.Page = this.PorUniNeg;
			this.Text274.Parent = this.GroupFooterBand24;


			this.Text275.Page = this.PorUniNeg;
			this.Text275.Parent = this.GroupFooterBand24;


			this.Text276.Page = this.PorUniNeg;
			this.Text276.Parent = this.GroupFooterBand24;


			this.GroupFooterBand25.Page = this.PorUniNeg;
			this.GroupFooterBand25.Parent = this.PorUniNeg;


			// These cells were configured at the top of this step. They take their place in the
			// footer only here.
			this.Text291.Page = this.PorUniNeg;
			this.Text291.Parent = this.GroupFooterBand25;


			this.Text292.Page = this.PorUniNeg;
			this.Text292.Parent = this.GroupFooterBand25;


			this.Text293.Page = this.PorUniNeg;
			this.Text293.Parent = this.GroupFooterBand25;


			this.Text294.Page = this.PorUniNeg;
			this.Text294.Parent = this.GroupFooterBand25;


			// The grand-total band configured earlier in this step is attached last on the page,
			// after every group footer.
			this.ReportSummaryBand6.Page = this.PorUniNeg;
			this.ReportSummaryBand6.Parent = this.PorUniNeg;


			this.Text277.Page = this.PorUniNeg;
			this.Text277.Parent = this.ReportSummaryBand6;


			this.Text278.Page = this.PorUniNeg;
			this.Text278.Parent = this.ReportSummaryBand6;


			this.Text279.Page = this.PorUniNeg;
			this.Text279.Parent = this.ReportSummaryBand6;


			this.Text280.Page = this.PorUniNeg;
			this.Text280.Parent = this.ReportSummaryBand6;

			// BeginRender handlers run before each instance of the band is rendered. Group headers
			// and data bands on all pages are wired here. The handler methods must exist with
			// these exact names.
			this.GroupHeaderBand18.BeginRender += new System.EventHandler(this.GroupHeaderBand18__BeginRender);
			this.GroupHeaderBand17.BeginRender += new System.EventHandler(this.GroupHeaderBand17__BeginRender);
			this.DataBand5.BeginRender += new System.EventHandler(this.DataBand5__BeginRender);
			this.GroupHeaderBand10.BeginRender += new System.EventHandler(this.GroupHeaderBand10__BeginRender);
			this.GroupHeaderBand9.BeginRender += new System.EventHandler(this.GroupHeaderBand9__BeginRender);
			this.DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
			this.GroupHeaderBand14.BeginRender += new System.EventHandler(this.GroupHeaderBand14__BeginRender);
			this.GroupHeaderBand13.BeginRender += new System.EventHandler(this.GroupHeaderBand13__BeginRender);
			this.GroupHeaderBand22.BeginRender += new System.EventHandler(this.GroupHeaderBand22__BeginRender);
			this.DataBand3.BeginRender += new System.EventHandler(this.DataBand3__BeginRender);
			this.GroupHeaderBand4.BeginRender += new System.EventHandler(this.GroupHeaderBand4__BeginRender);
			this.GroupHeaderBand3.BeginRender += new System.EventHandler(this.GroupHeaderBand3__BeginRender);
			this.DataBand2.BeginRender += new System.EventHandler(this.DataBand2__BeginRender);
			this.GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
			this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
			this.Datasp_conAnalisisCtaCte.BeginRender += new System.EventHandler(this.Datasp_conAnalisisCtaCte__BeginRender);
			this.GroupHeaderBand24.BeginRender += new System.EventHandler(this.GroupHeaderBand24__BeginRender);
			this.GroupHeaderBand23.BeginRender += new System.EventHandler(this.GroupHeaderBand23__BeginRender);
			this.GroupHeaderBand27.BeginRender += new System.EventHandler(this.GroupHeaderBand27__BeginRender);
			this.DataBand4.BeginRender += new System.EventHandler(this.DataBand4__BeginRender);
			// Setup continues in the next step. Everything this step created must be complete
			// before it runs.
			this.InitializeComponent9();
		}
    }
}
