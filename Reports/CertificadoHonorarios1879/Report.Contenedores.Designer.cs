namespace Reports {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Print;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    
    public partial class Report : Stimulsoft.Report.StiReport {

        /// <summary>
        /// Continues the layout setup: it finishes the last cells of the second page's group
        /// footer, attaches every component to its page and band, lists the aggregates, and
        /// declares the data sources and the database. It dereferences PorRut, Page1, the bands and
        /// the earlier text fields without creating them, so it must run after the setup methods
        /// that construct those objects, or the first such access throws a NullReferenceException.
        /// </summary>
        public void InitializeComponent4() {
            #region Text184
            this.Text184 = new Stimulsoft.Report.Components.StiText();
            // Text211, Text184, Text185 and Text236 form one row of adjoining cells at y = 0.
            // Text211 runs from 7.8 to 10.8, Text184 from 10.8 to 14.0, Text185 from 14.0 to 17.4
            // and Text236 from 17.4 to 20.6. Changing one X or width without shifting its
            // neighbours leaves a gap or an overlap in the row.
            this.Text184.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.8D, 0D, 3.2D, 0.6D);
            this.Text184.Guid = "29aa17a868f94ee9832cbac079ab01e4";
            this.Text184.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text184.Name = "Text184";
            // This running sum is only accumulated because it is listed in AggregateFunctions
            // further down. A new *_Sum field that is not added to that list stays empty.
            this.Text184_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService(true);
            this.Text184.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text184__GetValue);
            this.Text184.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            // Each cell in the row draws only its top, right and bottom edges. The vertical line
            // on its left comes from the right edge of the cell before it, so moving or removing a
            // cell also removes a grid line from its neighbour.
            this.Text184.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.Top | Stimulsoft.Base.Drawing.StiBorderSides.Right | Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1D, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text184.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text184.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text184.Indicator = null;
            this.Text184.Interaction = null;
            this.Text184.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text184.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // "N0" prints whole numbers with group separators and no decimals. For example,
            // 1234567.6 prints as 1,234,568, using the current culture's separator.
            this.Text184.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiCustomFormatService("N0");
            this.Text184.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            #endregion

            #region Text185
            this.Text185 = new Stimulsoft.Report.Components.StiText();
            // Starts where Text184 ends (10.8 + 3.2 = 14.0). It is 3.4 wide, unlike the 3.2 of its
            // neighbours, so Text236 has to start at 17.4.
            this.Text185.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14D, 0D, 3.4D, 0.6D);
            this.Text185.Guid = "43c42365a97a4fd78ed5ed16458eb8dd";
            this.Text185.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text185.Name = "Text185";
            this.Text185_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService(true);
            this.Text185.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text185__GetValue);
            this.Text185.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text185.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.Top | Stimulsoft.Base.Drawing.StiBorderSides.Right | Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1D, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text185.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text185.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text185.Indicator = null;
            this.Text185.Interaction = null;
            this.Text185.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text185.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text185.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiCustomFormatService("N0");
            this.Text185.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            #endregion

            #region RichText1
            this.RichText1 = new Stimulsoft.Report.Components.StiRichText();
            this.RichText1.BackColor = System.Drawing.Color.Transparent;
            // Spans almost the full footer width, from 0.2 to 20.4, between y = 1.4 and y = 3.2.
            // It sits above the signature line at y = 4.2.
            this.RichText1.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.2D, 1.4D, 20.2D, 1.8D);
            this.RichText1.DataColumn = "";
            this.RichText1.Guid = "93decad842e749a1b72baa048b88cb14";
            this.RichText1.Name = "RichText1";
            this.RichText1.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.RichText1__GetValue);
            this.RichText1.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1D, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.RichText1.Interaction = null;
            this.RichText1.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            #endregion

            #region Text207
            this.Text207 = new Stimulsoft.Report.Components.StiText();
            // Placed 0.2 below the horizontal line (4.2 + 0.2 = 4.4) and indented 0.2 from each of
            // its ends (9.6 to 20.4 versus 9.8 to 20.2), so the centered text sits under the line.
            // If you move the line, move this text with it.
            this.Text207.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.8D, 4.4D, 10.4D, 0.8D);
            this.Text207.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text207.Name = "Text207";
            this.Text207.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text207__GetValue);
            this.Text207.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text207.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1D, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text207.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text207.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text207.Guid = null;
            this.Text207.Indicator = null;
            this.Text207.Interaction = null;
            this.Text207.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text207.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // Word wrap is on for this cell only. A long value breaks onto more lines within the
            // 10.4 width instead of running past it.
            this.Text207.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            #endregion

            #region Text211
            this.Text211 = new Stimulsoft.Report.Components.StiText();
            // First cell of the row. It has no left border of its own, so any vertical line at x =
            // 7.8 has to come from whatever is placed to its left.
            this.Text211.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.8D, 0D, 3D, 0.6D);
            this.Text211.Guid = "859792e849244cb2a02bdd63860e2f4d";
            this.Text211.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text211.Name = "Text211";
            this.Text211_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService(true);
            this.Text211.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text211__GetValue);
            this.Text211.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text211.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.Top | Stimulsoft.Base.Drawing.StiBorderSides.Right | Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1D, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text211.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text211.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text211.Indicator = null;
            this.Text211.Interaction = null;
            this.Text211.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text211.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text211.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiCustomFormatService("N0");
            this.Text211.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            #endregion

            #region Text236
            this.Text236 = new Stimulsoft.Report.Components.StiText();
            // Last cell of the row. It ends at 17.4 + 3.2 = 20.6, the right edge of the summary
            // grid.
            this.Text236.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.4D, 0D, 3.2D, 0.6D);
            this.Text236.Guid = "4c18fca3c7ed4c689d5a86cccfe21a08";
            this.Text236.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text236.Name = "Text236";
            this.Text236_Sum = new Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService(true);
            this.Text236.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text236__GetValue);
            this.Text236.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text236.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.Top | Stimulsoft.Base.Drawing.StiBorderSides.Right | Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1D, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text236.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text236.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text236.Indicator = null;
            this.Text236.Interaction = null;
            this.Text236.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text236.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text236.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiCustomFormatService("N0");
            this.Text236.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            #endregion

            #region HorizontalLinePrimitive2
            this.HorizontalLinePrimitive2 = new Stimulsoft.Report.Components.StiHorizontalLinePrimitive();
            // The line spans x 9.6 to 20.4 at y = 4.2. Text207 sits directly beneath it, 0.2
            // lower.
            this.HorizontalLinePrimitive2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.6D, 4.2D, 10.8D, 0.0254D);
            this.HorizontalLinePrimitive2.Color = System.Drawing.Color.Black;
            this.HorizontalLinePrimitive2.Name = "HorizontalLinePrimitive2";
            this.HorizontalLinePrimitive2.EndCap = new Stimulsoft.Base.Drawing.StiCap(10, Stimulsoft.Base.Drawing.StiCapStyle.None, 10, true, System.Drawing.Color.Black);
            this.HorizontalLinePrimitive2.Guid = null;
            this.HorizontalLinePrimitive2.Interaction = null;
            this.HorizontalLinePrimitive2.StartCap = new Stimulsoft.Base.Drawing.StiCap(10, Stimulsoft.Base.Drawing.StiCapStyle.None, 10, true, System.Drawing.Color.Black);
            #endregion

            #region GroupFooterBand2
            // GroupFooterBand2 is only adjusted here, not created. It must already exist when this
            // method runs.
            this.GroupFooterBand2.Guid = null;
            this.GroupFooterBand2.Interaction = null;
            #endregion

            #region Page1
            this.Page1.ExcelSheetValue = null;
            this.Page1.Interaction = null;
            // Margins are 0.5 on all four sides. Component coordinates on this page are measured
            // from inside these margins.
            this.Page1.Margins = new Stimulsoft.Report.Components.StiMargins(0.5D, 0.5D, 0.5D, 0.5D);
            this.Page1_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            this.Page1_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            this.Page1_Watermark.Image = null;
            // Alpha 50 out of 255 makes any watermark text black at roughly 20% opacity, so it
            // stays behind the printed content. The 100-point font is meant for a large diagonal
            // or centered watermark.
            this.Page1_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(50)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0))))));
            #endregion

            this.Report_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
            // The report gets its own default printer settings object instead of sharing one with
            // another report.
            this.PrinterSettings = this.Report_PrinterSettings;

            #region PorRut
            this.PorRut.Report = this;
            this.PorRut.Watermark = this.PorRut_Watermark;
            #endregion

            #region Page Header #1 of PorRut
            // Throughout this block, Page always points to the page that holds the component, and
            // Parent points to its direct container. A band's Parent is the page itself, while a
            // text's Parent is its band. Both must be set, and both must agree with the Components
            // lists filled further down.
            this.PageHeaderBand1.Page = this.PorRut;
            this.PageHeaderBand1.Parent = this.PorRut;
            this.Text6.Page = this.PorRut;
            this.Text6.Parent = this.PageHeaderBand1;
            this.Text73.Page = this.PorRut;
            this.Text73.Parent = this.PageHeaderBand1;
            this.Text1.Page = this.PorRut;
            this.Text1.Parent = this.PageHeaderBand1;
            #endregion Page Header #1

            #region Page Footer #1 of PorRut
            this.PageFooterBand1.Page = this.PorRut;
            this.PageFooterBand1.Parent = this.PorRut;
            #endregion Page Footer #1

            #region Group Header #1 of PorRut
            this.GroupHeaderBand1.Page = this.PorRut;
            this.GroupHeaderBand1.Parent = this.PorRut;
            this.Text40.Page = this.PorRut;
            this.Text40.Parent = this.GroupHeaderBand1;
            this.Text43.Page = this.PorRut;
            this.Text43.Parent = this.GroupHeaderBand1;
            this.Text38.Page = this.PorRut;
            this.Text38.Parent = this.GroupHeaderBand1;
            this.Text39.Page = this.PorRut;
            this.Text39.Parent = this.GroupHeaderBand1;
            this.Text45.Page = this.PorRut;
            this.Text45.Parent = this.GroupHeaderBand1;
            this.Text46.Page = this.PorRut;
            this.Text46.Parent = this.GroupHeaderBand1;
            this.Text83.Page = this.PorRut;
            this.Text83.Parent = this.GroupHeaderBand1;
            this.Text2.Page = this.PorRut;
            this.Text2.Parent = this.GroupHeaderBand1;
            this.Text90.Page = this.PorRut;
            this.Text90.Parent = this.GroupHeaderBand1;
            this.Text5.Page = this.PorRut;
            this.Text5.Parent = this.GroupHeaderBand1;
            #endregion Group Header #1

            #region DataBand1
            this.DataBand1.Page = this.PorRut;
            this.DataBand1.Parent = this.PorRut;
            #endregion DataBand1

            #region Group Footer #1 of PorRut
            this.GroupFooterBand1.Page = this.PorRut;
            this.GroupFooterBand1.Parent = this.PorRut;
            this.Text3.Page = this.PorRut;
            this.Text3.Parent = this.GroupFooterBand1;
            this.Text4.Page = this.PorRut;
            this.Text4.Parent = this.GroupFooterBand1;
            this.Text9.Page = this.PorRut;
            this.Text9.Parent = this.GroupFooterBand1;
            this.Text10.Page = this.PorRut;
            this.Text10.Parent = this.GroupFooterBand1;
            this.Text11.Page = this.PorRut;
            this.Text11.Parent = this.GroupFooterBand1;
            this.Text12.Page = this.PorRut;
            this.Text12.Parent = this.GroupFooterBand1;
            this.Text13.Page = this.PorRut;
            this.Text13.Parent = this.GroupFooterBand1;
            this.Text14.Page = this.PorRut;
            this.Text14.Parent = this.GroupFooterBand1;
            this.Text15.Page = this.PorRut;
            this.Text15.Parent = this.GroupFooterBand1;
            this.Text16.Page = this.PorRut;
            this.Text16.Parent = this.GroupFooterBand1;
            this.Text17.Page = this.PorRut;
            this.Text17.Parent = this.GroupFooterBand1;
            this.Text18.Page = this.PorRut;
            this.Text18.Parent = this.GroupFooterBand1;
            this.Text29.Page = this.PorRut;
            this.Text29.Parent = this.GroupFooterBand1;
            this.Text30.Page = this.PorRut;
            this.Text30.Parent = this.GroupFooterBand1;
            this.Text31.Page = this.PorRut;
            this.Text31.Parent = this.GroupFooterBand1;
            this.Text32.Page = this.PorRut;
            this.Text32.Parent = this.GroupFooterBand1;
            this.Text33.Page = this.PorRut;
            this.Text33.Parent = this.GroupFooterBand1;
            this.Text34.Page = this.PorRut;
            this.Text34.Parent = this.GroupFooterBand1;
            this.Text35.Page = this.PorRut;
            this.Text35.Parent = this.GroupFooterBand1;
            this.Text36.Page = this.PorRut;
            this.Text36.Parent = this.GroupFooterBand1;
            this.Text41.Page = this.PorRut;
            this.Text41.Parent = this.GroupFooterBand1;
            this.Text42.Page = this.PorRut;
            this.Text42.Parent = this.GroupFooterBand1;
            this.Text44.Page = this.PorRut;
            this.Text44.Parent = this.GroupFooterBand1;
            this.Text47.Page = this.PorRut;
            this.Text47.Parent = this.GroupFooterBand1;
            this.Text48.Page = this.PorRut;
            this.Text48.Parent = this.GroupFooterBand1;
            this.Text49.Page = this.PorRut;
            this.Text49.Parent = this.GroupFooterBand1;
            this.Text50.Page = this.PorRut;
            this.Text50.Parent = this.GroupFooterBand1;
            this.Text51.Page = this.PorRut;
            this.Text51.Parent = this.GroupFooterBand1;
            this.Text52.Page = this.PorRut;
            this.Text52.Parent = this.GroupFooterBand1;
            this.Text53.Page = this.PorRut;
            this.Text53.Parent = this.GroupFooterBand1;
            this.Text54.Page = this.PorRut;
            this.Text54.Parent = this.GroupFooterBand1;
            this.Text55.Page = this.PorRut;
            this.Text55.Parent = this.GroupFooterBand1;
            this.Text56.Page = this.PorRut;
            this.Text56.Parent = this.GroupFooterBand1;
            this.Text57.Page = this.PorRut;
            this.Text57.Parent = this.GroupFooterBand1;
            this.Text58.Page = this.PorRut;
            this.Text58.Parent = this.GroupFooterBand1;
            this.Text59.Page = this.PorRut;
            this.Text59.Parent = this.GroupFooterBand1;
            this.Text60.Page = this.PorRut;
            this.Text60.Parent = this.GroupFooterBand1;
            this.Text61.Page = this.PorRut;
            this.Text61.Parent = this.GroupFooterBand1;
            this.Text62.Page = this.PorRut;
            this.Text62.Parent = this.GroupFooterBand1;
            this.Text63.Page = this.PorRut;
            this.Text63.Parent = this.GroupFooterBand1;
            this.Text65.Page = this.PorRut;
            this.Text65.Parent = this.GroupFooterBand1;
            this.Text66.Page = this.PorRut;
            this.Text66.Parent = this.GroupFooterBand1;
            this.Text67.Page = this.PorRut;
            this.Text67.Parent = this.GroupFooterBand1;
            this.Text68.Page = this.PorRut;
            this.Text68.Parent = this.GroupFooterBand1;
            this.Text69.Page = this.PorRut;
            this.Text69.Parent = this.GroupFooterBand1;
            this.Text70.Page = this.PorRut;
            this.Text70.Parent = this.GroupFooterBand1;
            this.Text71.Page = this.PorRut;
            this.Text71.Parent = this.GroupFooterBand1;
            this.Text84.Page = this.PorRut;
            this.Text84.Parent = this.GroupFooterBand1;
            this.Text7.Page = this.PorRut;
            this.Text7.Parent = this.GroupFooterBand1;
            this.Text87.Page = this.PorRut;
            this.Text87.Parent = this.GroupFooterBand1;
            this.Text88.Page = this.PorRut;
            this.Text88.Parent = this.GroupFooterBand1;
            this.Text89.Page = this.PorRut;
            this.Text89.Parent = this.GroupFooterBand1;
            this.Text85.Page = this.PorRut;
            this.Text85.Parent = this.GroupFooterBand1;
            this.Text86.Page = this.PorRut;
            this.Text86.Parent = this.GroupFooterBand1;
            this.RichText2.Page = this.PorRut;
            this.RichText2.Parent = this.GroupFooterBand1;
            this.Text64.Page = this.PorRut;
            this.Text64.Parent = this.GroupFooterBand1;
            this.Text72.Page = this.PorRut;
            this.Text72.Parent = this.GroupFooterBand1;
            this.Text74.Page = this.PorRut;
            this.Text74.Parent = this.GroupFooterBand1;
            this.Text75.Page = this.PorRut;
            this.Text75.Parent = this.GroupFooterBand1;
            this.Text76.Page = this.PorRut;
            this.Text76.Parent = this.GroupFooterBand1;
            this.Text77.Page = this.PorRut;
            this.Text77.Parent = this.GroupFooterBand1;
            this.Text78.Page = this.PorRut;
            this.Text78.Parent = this.GroupFooterBand1;
            this.Text79.Page = this.PorRut;
            this.Text79.Parent = this.GroupFooterBand1;
            this.Text80.Page = this.PorRut;
            this.Text80.Parent = this.GroupFooterBand1;
            this.Text81.Page = this.PorRut;
            this.Text81.Parent = this.GroupFooterBand1;
            this.Text82.Page = this.PorRut;
            this.Text82.Parent = this.GroupFooterBand1;
            this.Text37.Page = this.PorRut;
            this.Text37.Parent = this.GroupFooterBand1;
            this.Text91.Page = this.PorRut;
            this.Text91.Parent = this.GroupFooterBand1;
            this.Text92.Page = this.PorRut;
            this.Text92.Parent = this.GroupFooterBand1;
            this.Text93.Page = this.PorRut;
            this.Text93.Parent = this.GroupFooterBand1;
            this.Text94.Page = this.PorRut;
            this.Text94.Parent = this.GroupFooterBand1;
            this.Text95.Page = this.PorRut;
            this.Text95.Parent = this.GroupFooterBand1;
            this.Text96.Page = this.PorRut;
            this.Text96.Parent = this.GroupFooterBand1;
            this.Text97.Page = this.PorRut;
            this.Text97.Parent = this.GroupFooterBand1;
            this.Text98.Page = this.PorRut;
            this.Text98.Parent = this.GroupFooterBand1;
            this.Text99.Page = this.PorRut;
            this.Text99.Parent = this.GroupFooterBand1;
            this.Text100.Page = this.PorRut;
            this.Text100.Parent = this.GroupFooterBand1;
            this.Text101.Page = this.PorRut;
            this.Text101.Parent = this.GroupFooterBand1;
            this.Text102.Page = this.PorRut;
            this.Text102.Parent = this.GroupFooterBand1;
            this.Text103.Page = this.PorRut;
            this.Text103.Parent = this.GroupFooterBand1;
            this.Text104.Page = this.PorRut;
            this.Text104.Parent = this.GroupFooterBand1;
            this.Text105.Page = this.PorRut;
            this.Text105.Parent = this.GroupFooterBand1;
            this.Text106.Page = this.PorRut;
            this.Text106.Parent = this.GroupFooterBand1;
            this.Text107.Page = this.PorRut;
            this.Text107.Parent = this.GroupFooterBand1;
            this.Text108.Page = this.PorRut;
            this.Text108.Parent = this.GroupFooterBand1;
            this.Text109.Page = this.PorRut;
            this.Text109.Parent = this.GroupFooterBand1;
            this.Text110.Page = this.PorRut;
            this.Text110.Parent = this.GroupFooterBand1;
            this.Text111.Page = this.PorRut;
            this.Text111.Parent = this.GroupFooterBand1;
            this.Text112.Page = this.PorRut;
            this.Text112.Parent = this.GroupFooterBand1;
            this.Text113.Page = this.PorRut;
            this.Text113.Parent = this.GroupFooterBand1;
            this.Text114.Page = this.PorRut;
            this.Text114.Parent = this.GroupFooterBand1;
            this.Text115.Page = this.PorRut;
            this.Text115.Parent = this.GroupFooterBand1;
            this.Text116.Page = this.PorRut;
            this.Text116.Parent = this.GroupFooterBand1;
            this.Text8.Page = this.PorRut;
            this.Text8.Parent = this.GroupFooterBand1;
            this.Text19.Page = this.PorRut;
            this.Text19.Parent = this.GroupFooterBand1;
            this.Text20.Page = this.PorRut;
            this.Text20.Parent = this.GroupFooterBand1;
            this.Text21.Page = this.PorRut;
            this.Text21.Parent = this.GroupFooterBand1;
            this.Text22.Page = this.PorRut;
            this.Text22.Parent = this.GroupFooterBand1;
            this.Text23.Page = this.PorRut;
            this.Text23.Parent = this.GroupFooterBand1;
            this.Text24.Page = this.PorRut;
            this.Text24.Parent = this.GroupFooterBand1;
            this.Text25.Page = this.PorRut;
            this.Text25.Parent = this.GroupFooterBand1;
            this.Text26.Page = this.PorRut;
            this.Text26.Parent = this.GroupFooterBand1;
            this.Text27.Page = this.PorRut;
            this.Text27.Parent = this.GroupFooterBand1;
            this.Text28.Page = this.PorRut;
            this.Text28.Parent = this.GroupFooterBand1;
            this.Text117.Page = this.PorRut;
            this.Text117.Parent = this.GroupFooterBand1;
            this.Text118.Page = this.PorRut;
            this.Text118.Parent = this.GroupFooterBand1;
            this.HorizontalLinePrimitive1.Page = this.PorRut;
            this.HorizontalLinePrimitive1.Parent = this.GroupFooterBand1;
            #endregion Group Footer #1

            #region Page1
            // The second page is wired the same way as PorRut: it belongs to this report and uses
            // the watermark created above.
            this.Page1.Report = this;
            this.Page1.Watermark = this.Page1_Watermark;
            #endregion

            #region Page Header #1 of Page1
            this.PageHeaderBand2.Page = this.Page1;
            this.PageHeaderBand2.Parent = this.Page1;
            this.Text119.Page = this.Page1;
            this.Text119.Parent = this.PageHeaderBand2;
            this.Text120.Page = this.Page1;
            this.Text120.Parent = this.PageHeaderBand2;
            this.Text121.Page = this.Page1;
            this.Text121.Parent = this.PageHeaderBand2;
            #endregion Page Header #1

            #region Page Footer #1 of Page1
            this.PageFooterBand2.Page = this.Page1;
            this.PageFooterBand2.Parent = this.Page1;
            #endregion Page Footer #1

            #region Group Header #1 of Page1
            this.GroupHeaderBand2.Page = this.Page1;
            this.GroupHeaderBand2.Parent = this.Page1;
            this.Text122.Page = this.Page1;
            this.Text122.Parent = this.GroupHeaderBand2;
            this.Text124.Page = this.Page1;
            this.Text124.Parent = this.GroupHeaderBand2;
            this.Text126.Page = this.Page1;
            this.Text126.Parent = this.GroupHeaderBand2;
            this.Text127.Page = this.Page1;
            this.Text127.Parent = this.GroupHeaderBand2;
            this.Text130.Page = this.Page1;
            this.Text130.Parent = this.GroupHeaderBand2;
            this.Text131.Page = this.Page1;
            this.Text131.Parent = this.GroupHeaderBand2;
            #endregion Group Header #1

            #region DataBand2
            this.DataBand2.Page = this.Page1;
            this.DataBand2.Parent = this.Page1;
            #endregion DataBand2

            #region Group Footer #1 of Page1
            this.GroupFooterBand2.Page = this.Page1;
            this.GroupFooterBand2.Parent = this.Page1;
            this.Text180.Page = this.Page1;
            this.Text180.Parent = this.GroupFooterBand2;
            this.Text181.Page = this.Page1;
            this.Text181.Parent = this.GroupFooterBand2;
            this.Text182.Page = this.Page1;
            this.Text182.Parent = this.GroupFooterBand2;
            this.Text184.Page = this.Page1;
            this.Text184.Parent = this.GroupFooterBand2;
            this.Text185.Page = this.Page1;
            this.Text185.Parent = this.GroupFooterBand2;
            // RichText1 and Text207 are parented to the same footer as the total cells. They
            // therefore print once per group, immediately after its totals.
            this.RichText1.Page = this.Page1;
            this.RichText1.Parent = this.GroupFooterBand2;
            this.Text207.Page = this.Page1;
            this.Text207.Parent = this.GroupFooterBand2;
            this.Text211.Page = this.Page1;
            this.Text211.Parent = this.GroupFooterBand2;
            this.Text236.Page = this.Page1;
            this.Text236.Parent = this.GroupFooterBand2;
            this.HorizontalLinePrimitive2.Page = this.Page1;
            this.HorizontalLinePrimitive2.Parent = this.GroupFooterBand2;
            #endregion Group Footer #1

            // The two group headers get begin, end and rendering handlers, and DataBand1 gets a
            // Rendering handler. DataBand2 renders without any handler.
            this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            this.GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
            this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            this.GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
            this.GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
            this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            this.GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
            // Every StiSum*FunctionService field created in this report must appear in this array,
            // because only aggregates registered here are reset and fed while the bands render.
            // Cells without a *_Sum field, such as Text84, Text89 and Text100, are left out on
            // purpose. Adding a summed cell means adding both its field and an entry here.
            this.AggregateFunctions = new object[] {
                        this.Text29_Sum,
                        this.Text30_Sum,
                        this.Text31_Sum,
                        this.Text32_Sum,
                        this.Text33_Sum,
                        this.Text34_Sum,
                        this.Text35_Sum,
                        this.Text36_Sum,
                        this.Text41_Sum,
                        this.Text42_Sum,
                        this.Text44_Sum,
                        this.Text47_Sum,
                        this.Text48_Sum,
                        this.Text49_Sum,
                        this.Text50_Sum,
                        this.Text51_Sum,
                        this.Text52_Sum,
                        this.Text53_Sum,
                        this.Text54_Sum,
                        this.Text55_Sum,
                        this.Text56_Sum,
                        this.Text57_Sum,
                        this.Text58_Sum,
                        this.Text59_Sum,
                        this.Text60_Sum,
                        this.Text61_Sum,
                        this.Text62_Sum,
                        this.Text63_Sum,
                        this.Text65_Sum,
                        this.Text66_Sum,
                        this.Text67_Sum,
                        this.Text68_Sum,
                        this.Text69_Sum,
                        this.Text70_Sum,
                        this.Text71_Sum,
                        this.Text37_Sum,
                        this.Text91_Sum,
                        this.Text92_Sum,
                        this.Text93_Sum,
                        this.Text94_Sum,
                        this.Text95_Sum,
                        this.Text96_Sum,
                        this.Text97_Sum,
                        this.Text98_Sum,
                        this.Text99_Sum,
                        this.Text101_Sum,
                        this.Text102_Sum,
                        this.Text103_Sum,
                        this.Text105_Sum,
                        this.Text106_Sum,
                        this.Text107_Sum,
                        this.Text108_Sum,
                        this.Text109_Sum,
                        this.Text110_Sum,
                        this.Text111_Sum,
                        this.Text112_Sum,
                        this.Text113_Sum,
                        this.Text114_Sum,
                        this.Text115_Sum,
                        this.Text116_Sum,
                        this.Text8_Sum,
                        this.Text19_Sum,
                        this.Text20_Sum,
                        this.Text21_Sum,
                        this.Text22_Sum,
                        this.Text23_Sum,
                        this.Text24_Sum,
                        this.Text25_Sum,
                        this.Text26_Sum,
                        this.Text27_Sum,
                        this.Text28_Sum,
                        this.Text117_Sum,
                        this.Text87_Sum,
                        this.Text88_Sum,
                        this.Text85_Sum,
                        this.Text86_Sum,
                        this.Text104_Sum,
                        this.Text118_Sum,
                        this.Text181_Sum,
                        this.Text182_Sum,
                        this.Text184_Sum,
                        this.Text185_Sum,
                        this.Text211_Sum,
                        this.Text236_Sum};
            // Clearing first means that running this setup a second time rebuilds each list
            // instead of doubling its entries. Within a band, components listed later are drawn
            // over earlier ones wherever they overlap.
            this.PageHeaderBand1.Components.Clear();
            this.PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text6,
                        this.Text73,
                        this.Text1});
            this.GroupHeaderBand1.Components.Clear();
            this.GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text40,
                        this.Text43,
                        this.Text38,
                        this.Text39,
                        this.Text45,
                        this.Text46,
                        this.Text83,
                        this.Text2,
                        this.Text90,
                        this.Text5});
            // The first page's group footer holds all of its total and label cells. Any cell
            // missing from this list is not rendered, even though its Page and Parent are set
            // above.
            this.GroupFooterBand1.Components.Clear();
            this.GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text3,
                        this.Text4,
                        this.Text9,
                        this.Text10,
                        this.Text11,
                        this.Text12,
                        this.Text13,
                        this.Text14,
                        this.Text15,
                        this.Text16,
                        this.Text17,
                        this.Text18,
                        this.Text29,
                        this.Text30,
                        this.Text31,
                        this.Text32,
                        this.Text33,
                        this.Text34,
                        this.Text35,
                        this.Text36,
                        this.Text41,
                        this.Text42,
                        this.Text44,
                        this.Text47,
                        this.Text48,
                        this.Text49,
                        this.Text50,
                        this.Text51,
                        this.Text52,
                        this.Text53,
                        this.Text54,
                        this.Text55,
                        this.Text56,
                        this.Text57,
                        this.Text58,
                        this.Text59,
                        this.Text60,
                        this.Text61,
                        this.Text62,
                        this.Text63,
                        this.Text65,
                        this.Text66,
                        this.Text67,
                        this.Text68,
                        this.Text69,
                        this.Text70,
                        this.Text71,
                        this.Text84,
                        this.Text7,
                        this.Text87,
                        this.Text88,
                        this.Text89,
                        this.Text85,
                        this.Text86,
                        this.RichText2,
                        this.Text64,
                        this.Text72,
                        this.Text74,
                        this.Text75,
                        this.Text76,
                        this.Text77,
                        this.Text78,
                        this.Text79,
                        this.Text80,
                        this.Text81,
                        this.Text82,
                        this.Text37,
                        this.Text91,
                        this.Text92,
                        this.Text93,
                        this.Text94,
                        this.Text95,
                        this.Text96,
                        this.Text97,
                        this.Text98,
                        this.Text99,
                        this.Text100,
                        this.Text101,
                        this.Text102,
                        this.Text103,
                        this.Text104,
                        this.Text105,
                        this.Text106,
                        this.Text107,
                        this.Text108,
                        this.Text109,
                        this.Text110,
                        this.Text111,
                        this.Text112,
                        this.Text113,
                        this.Text114,
                        this.Text115,
                        this.Text116,
                        this.Text8,
                        this.Text19,
                        this.Text20,
                        this.Text21,
                        this.Text22,
                        this.Text23,
                        this.Text24,
                        this.Text25,
                        this.Text26,
                        this.Text27,
                        this.Text28,
                        this.Text117,
                        this.Text118,
                        this.HorizontalLinePrimitive1});
            // The bands are listed as page header, page footer, group header, data band, group
            // footer. A group header applies to the data band that follows it, and the group
            // footer closes that group, so those three must stay in this order.
            this.PorRut.Components.Clear();
            this.PorRut.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.PageHeaderBand1,
                        this.PageFooterBand1,
                        this.GroupHeaderBand1,
                        this.DataBand1,
                        this.GroupFooterBand1});
            this.PageHeaderBand2.Components.Clear();
            this.PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text119,
                        this.Text120,
                        this.Text121});
            this.GroupHeaderBand2.Components.Clear();
            this.GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text122,
                        this.Text124,
                        this.Text126,
                        this.Text127,
                        this.Text130,
                        this.Text131});
            // This list is what places the Text184, Text185, Text211 and Text236 cells, the rich
            // text, the signature text and the line into the second page's group footer.
            this.GroupFooterBand2.Components.Clear();
            this.GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text180,
                        this.Text181,
                        this.Text182,
                        this.Text184,
                        this.Text185,
                        this.RichText1,
                        this.Text207,
                        this.Text211,
                        this.Text236,
                        this.HorizontalLinePrimitive2});
            // Same band order as on PorRut. GroupHeaderBand2 must come before DataBand2, and
            // GroupFooterBand2 after it.
            this.Page1.Components.Clear();
            this.Page1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.PageHeaderBand2,
                        this.PageFooterBand2,
                        this.GroupHeaderBand2,
                        this.DataBand2,
                        this.GroupFooterBand2});
            // Pages print in list order, so PorRut always comes out before Page1.
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                        this.PorRut,
                        this.Page1});
            // The declared type of each column decides how report expressions read its value. For
            // example, rutemp is an int and digemp is a string, so the number and its check
            // character are handled as separate fields. These types must match what the source's
            // query returns, or the value cannot be read as the declared type.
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
                        new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string))});
            this.DataSources.Add(this.sp_Registro_Sel);
            // A small lookup source of type, code and description. Each of its rows is addressed
            // by the pair of tipo and codigo.
            this.TablaGrupo.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                        new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("codigo", "codigo", "codigo", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.DataSources.Add(this.TablaGrupo);
            // Each amount appears twice: once as a raw int (monto_total, monto_retencion,
            // monto_prestamo) and once as a decimal *factor variant. Summing a decimal variant
            // keeps its fractional part until the "N0" format rounds it for display.
            this.honInforme.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                        new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("rut", "rut", "rut", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("tipohonorario", "tipohonorario", "tipohonorario", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("monto_total", "monto_total", "monto_total", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("monto_retencion", "monto_retencion", "monto_retencion", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("correlativo", "correlativo", "correlativo", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("factor", "factor", "factor", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("monto_totalfactor", "monto_totalfactor", "monto_totalfactor", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("nomcte", "nomcte", "nomcte", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("digcte", "digcte", "digcte", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("rutcompleto", "rutcompleto", "rutcompleto", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("monto_prestamo", "monto_prestamo", "monto_prestamo", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("monto_retencionfactor", "monto_retencionfactor", "monto_retencionfactor", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("monto_prestamofactor", "monto_prestamofactor", "monto_prestamofactor", typeof(decimal))});
            this.DataSources.Add(this.honInforme);
            // One row per tipo and periodo, with twelve decimal columns named mes01 through mes12,
            // one for each month. The month number is zero-padded in the name, so month 3 is read
            // from mes03 and not from mes3.
            this.Factores.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                        new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes01", "mes01", "mes01", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes02", "mes02", "mes02", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes03", "mes03", "mes03", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes04", "mes04", "mes04", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes05", "mes05", "mes05", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes06", "mes06", "mes06", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes07", "mes07", "mes07", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes08", "mes08", "mes08", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes09", "mes09", "mes09", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes10", "mes10", "mes10", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes11", "mes11", "mes11", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("mes12", "mes12", "mes12", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("loging", "loging", "loging", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("fecing", "fecing", "fecing", typeof(System.DateTime)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("logmod", "logmod", "logmod", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("fecmod", "fecmod", "fecmod", typeof(System.DateTime))});
            this.DataSources.Add(this.Factores);
            // Registers the SQL connection in the report dictionary. The connect timeout is 200
            // seconds, well above the usual 15-second default, so slow queries on this connection
            // are given more time before they fail.
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPrixusAlremex", "ConexiónPrixusAlremex", "Connect Timeout=200;Initial Catalog=PELDAREX_EMPRESA;Integrated Security=False;Data Source=db-server.example;Persist Security Info=False", false));
            // Each data source raises Connecting just before it opens its connection at render
            // time. The handlers attached here run at that moment, once for each source.
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            this.TablaGrupo.Connecting += new System.EventHandler(this.GetTablaGrupo_SqlCommand);
            this.honInforme.Connecting += new System.EventHandler(this.GethonInforme_SqlCommand);
            this.Factores.Connecting += new System.EventHandler(this.GetFactores_SqlCommand);
        }
    }
}
