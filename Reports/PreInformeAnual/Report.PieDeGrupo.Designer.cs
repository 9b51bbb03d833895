using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Events;
using System;
using System.Drawing;
using System.Drawing.Printing;

namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : StiReport
    {
        /// <summary>
        /// Third step of the component setup chain. It configures the header cells, the line
        /// markers and the group footer cells, then hands off to InitializeComponent4, so the
        /// components created here already exist when that method runs.
        /// </summary>
        public void InitializeComponent3()
        {
            //
            // Text29
            //
            this.Text29.CanGrow = true;
            this.Text29.CanShrink = true;
            // The cells form a grid. The label column starts at x = 4.8 and is 1.2 wide; the
            // numeric columns start at 6 and are 1.6 wide each. For example, 6 + 1.6 = 7.6 and 7.6
            // + 1.6 = 9.2. Moving or resizing one cell breaks that alignment unless its
            // neighbours, its footer cells and its line markers move with it.
            this.Text29.ClientRectangle = new RectangleD(4.8D, 0.8D, 1.2D, 0.4D);
            this.Text29.Guid = "f6fad6be3fda49d6aa7864194da0c1ae";
            this.Text29.Name = "Text29";
            // Text comes only from this handler at render time. Removing the subscription leaves
            // the cell blank.
            this.Text29.GetValue += new StiGetValueEventHandler(this.Text29__GetValue);
            this.Text29.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text29.VertAlignment = StiVertAlignment.Center;
            // No sides are enabled, so no border is drawn. Framing comes from the line markers
            // further down.
            this.Text29.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text29.Brush = new StiSolidBrush(Color.Transparent);
            this.Text29.Font = new Font("Arial", 7F);
            // Indicator and Interaction are cleared explicitly, so the cell carries no data-bar or
            // drill-down behaviour.
            this.Text29.Indicator = null;
            this.Text29.Interaction = null;
            this.Text29.Margins = new StiMargins(0, 0, 0, 0);
            this.Text29.TextBrush = new StiSolidBrush(Color.Black);
            this.Text29.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text33
            //
            this.Text33 = new Stimulsoft.Report.Components.StiText();
            // CanGrow plus CanShrink let the row height follow the rendered text. A long value
            // wraps instead of being clipped, and an empty one gives back its space.
            this.Text33.CanGrow = true;
            this.Text33.CanShrink = true;
            // First numeric column, directly right of the 1.2-wide label column: 4.8 + 1.2 = 6.
            this.Text33.ClientRectangle = new RectangleD(6D, 0.8D, 1.6D, 0.4D);
            this.Text33.Guid = "944f4147380e479ea6edecbd9f4447bc";
            // Right alignment keeps the digits lined up across rows and with the footer totals in
            // the same column.
            this.Text33.HorAlignment = StiTextHorAlignment.Right;
            this.Text33.Name = "Text33";
            this.Text33.GetValue += new StiGetValueEventHandler(this.Text33__GetValue);
            this.Text33.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            // Bottom alignment, unlike the centred label cells, makes numbers in one header row
            // share a baseline even when a neighbour grows.
            this.Text33.VertAlignment = StiVertAlignment.Bottom;
            this.Text33.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text33.Brush = new StiSolidBrush(Color.Transparent);
            this.Text33.Font = new Font("Arial", 7F);
            this.Text33.Indicator = null;
            this.Text33.Interaction = null;
            this.Text33.Margins = new StiMargins(0, 0, 0, 0);
            this.Text33.TextBrush = new StiSolidBrush(Color.Black);
            // Every header numeric column uses these same format arguments. If you change one,
            // change all of them, or the columns will print differently.
            this.Text33.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text33.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text70
            //
            this.Text70 = new Stimulsoft.Report.Components.StiText();
            this.Text70.CanGrow = true;
            this.Text70.CanShrink = true;
            // Each numeric column starts 1.6 to the right of the previous one: 6 + 1.6 = 7.6.
            this.Text70.ClientRectangle = new RectangleD(7.6D, 0.8D, 1.6D, 0.4D);
            this.Text70.Guid = "07843e24f64a4edeae40f5f00ca59f13";
            this.Text70.HorAlignment = StiTextHorAlignment.Right;
            this.Text70.Name = "Text70";
            this.Text70.GetValue += new StiGetValueEventHandler(this.Text70__GetValue);
            this.Text70.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text70.VertAlignment = StiVertAlignment.Bottom;
            this.Text70.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text70.Brush = new StiSolidBrush(Color.Transparent);
            this.Text70.Font = new Font("Arial", 7F);
            this.Text70.Indicator = null;
            this.Text70.Interaction = null;
            this.Text70.Margins = new StiMargins(0, 0, 0, 0);
            this.Text70.TextBrush = new StiSolidBrush(Color.Black);
            this.Text70.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text70.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text72
            //
            this.Text72 = new Stimulsoft.Report.Components.StiText();
            this.Text72.CanGrow = true;
            this.Text72.CanShrink = true;
            // Column origin 9.2 = 7.6 + 1.6.
            this.Text72.ClientRectangle = new RectangleD(9.2D, 0.8D, 1.6D, 0.4D);
            this.Text72.Guid = "ba63965c11c64652bb27ef28765688a2";
            this.Text72.HorAlignment = StiTextHorAlignment.Right;
            this.Text72.Name = "Text72";
            this.Text72.GetValue += new StiGetValueEventHandler(this.Text72__GetValue);
            this.Text72.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text72.VertAlignment = StiVertAlignment.Bottom;
            this.Text72.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text72.Brush = new StiSolidBrush(Color.Transparent);
            this.Text72.Font = new Font("Arial", 7F);
            this.Text72.Indicator = null;
            this.Text72.Interaction = null;
            this.Text72.Margins = new StiMargins(0, 0, 0, 0);
            this.Text72.TextBrush = new StiSolidBrush(Color.Black);
            this.Text72.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text72.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text73
            //
            this.Text73 = new Stimulsoft.Report.Components.StiText();
            this.Text73.CanGrow = true;
            this.Text73.CanShrink = true;
            // Column origin 10.8 = 9.2 + 1.6.
            this.Text73.ClientRectangle = new RectangleD(10.8D, 0.8D, 1.6D, 0.4D);
            this.Text73.Guid = "1a2e3a22f42d42fdaa8b5f779ce873ec";
            this.Text73.HorAlignment = StiTextHorAlignment.Right;
            this.Text73.Name = "Text73";
            this.Text73.GetValue += new StiGetValueEventHandler(this.Text73__GetValue);
            this.Text73.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text73.VertAlignment = StiVertAlignment.Bottom;
            this.Text73.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text73.Brush = new StiSolidBrush(Color.Transparent);
            this.Text73.Font = new Font("Arial", 7F);
            this.Text73.Indicator = null;
            this.Text73.Interaction = null;
            this.Text73.Margins = new StiMargins(0, 0, 0, 0);
            this.Text73.TextBrush = new StiSolidBrush(Color.Black);
            this.Text73.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text73.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text74
            //
            this.Text74 = new Stimulsoft.Report.Components.StiText();
            this.Text74.CanGrow = true;
            this.Text74.CanShrink = true;
            // Column origin 12.4 = 10.8 + 1.6.
            this.Text74.ClientRectangle = new RectangleD(12.4D, 0.8D, 1.6D, 0.4D);
            this.Text74.Guid = "0588abfbfe934c7aa6e9c450837b1ccb";
            this.Text74.HorAlignment = StiTextHorAlignment.Right;
            this.Text74.Name = "Text74";
            this.Text74.GetValue += new StiGetValueEventHandler(this.Text74__GetValue);
            this.Text74.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text74.VertAlignment = StiVertAlignment.Bottom;
            this.Text74.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text74.Brush = new StiSolidBrush(Color.Transparent);
            this.Text74.Font = new Font("Arial", 7F);
            this.Text74.Indicator = null;
            this.Text74.Interaction = null;
            this.Text74.Margins = new StiMargins(0, 0, 0, 0);
            this.Text74.TextBrush = new StiSolidBrush(Color.Black);
            this.Text74.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text74.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text75
            //
            this.Text75 = new Stimulsoft.Report.Components.StiText();
            this.Text75.CanGrow = true;
            this.Text75.CanShrink = true;
            // Column origin 14 = 12.4 + 1.6.
            this.Text75.ClientRectangle = new RectangleD(14D, 0.8D, 1.6D, 0.4D);
            this.Text75.Guid = "9d1859027a4c41cfad52c4a413ef12b9";
            this.Text75.HorAlignment = StiTextHorAlignment.Right;
            this.Text75.Name = "Text75";
            this.Text75.GetValue += new StiGetValueEventHandler(this.Text75__GetValue);
            this.Text75.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text75.VertAlignment = StiVertAlignment.Bottom;
            this.Text75.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text75.Brush = new StiSolidBrush(Color.Transparent);
            this.Text75.Font = new Font("Arial", 7F);
            this.Text75.Indicator = null;
            this.Text75.Interaction = null;
            this.Text75.Margins = new StiMargins(0, 0, 0, 0);
            this.Text75.TextBrush = new StiSolidBrush(Color.Black);
            this.Text75.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text75.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text76
            //
            this.Text76 = new Stimulsoft.Report.Components.StiText();
            this.Text76.CanGrow = true;
            this.Text76.CanShrink = true;
            // Column origin 15.6 = 14 + 1.6.
            this.Text76.ClientRectangle = new RectangleD(15.6D, 0.8D, 1.6D, 0.4D);
            this.Text76.Guid = "d76cfe48536846b38168aba3991fd2be";
            this.Text76.HorAlignment = StiTextHorAlignment.Right;
            this.Text76.Name = "Text76";
            this.Text76.GetValue += new StiGetValueEventHandler(this.Text76__GetValue);
            this.Text76.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text76.VertAlignment = StiVertAlignment.Bottom;
            this.Text76.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text76.Brush = new StiSolidBrush(Color.Transparent);
            this.Text76.Font = new Font("Arial", 7F);
            this.Text76.Indicator = null;
            this.Text76.Interaction = null;
            this.Text76.Margins = new StiMargins(0, 0, 0, 0);
            this.Text76.TextBrush = new StiSolidBrush(Color.Black);
            this.Text76.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text76.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text77
            //
            this.Text77 = new Stimulsoft.Report.Components.StiText();
            this.Text77.CanGrow = true;
            this.Text77.CanShrink = true;
            // Column origin 17.2 = 15.6 + 1.6.
            this.Text77.ClientRectangle = new RectangleD(17.2D, 0.8D, 1.6D, 0.4D);
            this.Text77.Guid = "22a4621f80924246a7db61db731135cd";
            this.Text77.HorAlignment = StiTextHorAlignment.Right;
            this.Text77.Name = "Text77";
            this.Text77.GetValue += new StiGetValueEventHandler(this.Text77__GetValue);
            this.Text77.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text77.VertAlignment = StiVertAlignment.Bottom;
            this.Text77.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text77.Brush = new StiSolidBrush(Color.Transparent);
            this.Text77.Font = new Font("Arial", 7F);
            this.Text77.Indicator = null;
            this.Text77.Interaction = null;
            this.Text77.Margins = new StiMargins(0, 0, 0, 0);
            this.Text77.TextBrush = new StiSolidBrush(Color.Black);
            this.Text77.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text77.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text78
            //
            this.Text78 = new Stimulsoft.Report.Components.StiText();
            this.Text78.CanGrow = true;
            this.Text78.CanShrink = true;
            // Column origin 18.8 = 17.2 + 1.6.
            this.Text78.ClientRectangle = new RectangleD(18.8D, 0.8D, 1.6D, 0.4D);
            this.Text78.Guid = "34d3a8c4e5984182a9415f98da6c146f";
            this.Text78.HorAlignment = StiTextHorAlignment.Right;
            this.Text78.Name = "Text78";
            this.Text78.GetValue += new StiGetValueEventHandler(this.Text78__GetValue);
            this.Text78.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text78.VertAlignment = StiVertAlignment.Bottom;
            this.Text78.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text78.Brush = new StiSolidBrush(Color.Transparent);
            this.Text78.Font = new Font("Arial", 7F);
            this.Text78.Indicator = null;
            this.Text78.Interaction = null;
            this.Text78.Margins = new StiMargins(0, 0, 0, 0);
            this.Text78.TextBrush = new StiSolidBrush(Color.Black);
            this.Text78.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text78.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text79
            //
            this.Text79 = new Stimulsoft.Report.Components.StiText();
            this.Text79.CanGrow = true;
            this.Text79.CanShrink = true;
            // Column origin 20.4 = 18.8 + 1.6.
            this.Text79.ClientRectangle = new RectangleD(20.4D, 0.8D, 1.6D, 0.4D);
            this.Text79.Guid = "6dff18ca6cd1476a96a9f48b8026104c";
            this.Text79.HorAlignment = StiTextHorAlignment.Right;
            this.Text79.Name = "Text79";
            this.Text79.GetValue += new StiGetValueEventHandler(this.Text79__GetValue);
            this.Text79.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text79.VertAlignment = StiVertAlignment.Bottom;
            this.Text79.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text79.Brush = new StiSolidBrush(Color.Transparent);
            this.Text79.Font = new Font("Arial", 7F);
            this.Text79.Indicator = null;
            this.Text79.Interaction = null;
            this.Text79.Margins = new StiMargins(0, 0, 0, 0);
            this.Text79.TextBrush = new StiSolidBrush(Color.Black);
            this.Text79.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text79.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text80
            //
            this.Text80 = new Stimulsoft.Report.Components.StiText();
            this.Text80.CanGrow = true;
            this.Text80.CanShrink = true;
            // Column origin 22 = 20.4 + 1.6.
            this.Text80.ClientRectangle = new RectangleD(22D, 0.8D, 1.6D, 0.4D);
            this.Text80.Guid = "8b86d1a871d74e37891a5dec167400bf";
            this.Text80.HorAlignment = StiTextHorAlignment.Right;
            this.Text80.Name = "Text80";
            this.Text80.GetValue += new StiGetValueEventHandler(this.Text80__GetValue);
            this.Text80.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text80.VertAlignment = StiVertAlignment.Bottom;
            this.Text80.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text80.Brush = new StiSolidBrush(Color.Transparent);
            this.Text80.Font = new Font("Arial", 7F);
            this.Text80.Indicator = null;
            this.Text80.Interaction = null;
            this.Text80.Margins = new StiMargins(0, 0, 0, 0);
            this.Text80.TextBrush = new StiSolidBrush(Color.Black);
            this.Text80.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text80.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text81
            //
            this.Text81 = new Stimulsoft.Report.Components.StiText();
            this.Text81.CanGrow = true;
            this.Text81.CanShrink = true;
            // Column origin 23.6 = 22 + 1.6.
            this.Text81.ClientRectangle = new RectangleD(23.6D, 0.8D, 1.6D, 0.4D);
            this.Text81.Guid = "8e70532dd62844e291d99ed3955ab3c2";
            this.Text81.HorAlignment = StiTextHorAlignment.Right;
            this.Text81.Name = "Text81";
            this.Text81.GetValue += new StiGetValueEventHandler(this.Text81__GetValue);
            this.Text81.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text81.VertAlignment = StiVertAlignment.Bottom;
            this.Text81.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text81.Brush = new StiSolidBrush(Color.Transparent);
            this.Text81.Font = new Font("Arial", 7F);
            this.Text81.Indicator = null;
            this.Text81.Interaction = null;
            this.Text81.Margins = new StiMargins(0, 0, 0, 0);
            this.Text81.TextBrush = new StiSolidBrush(Color.Black);
            this.Text81.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text81.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text82
            //
            this.Text82 = new Stimulsoft.Report.Components.StiText();
            this.Text82.CanGrow = true;
            this.Text82.CanShrink = true;
            // Last numeric column, 25.2 = 23.6 + 1.6. Its right edge is 25.2 + 1.6 = 26.8, which
            // matches the x of the outermost end marker.
            this.Text82.ClientRectangle = new RectangleD(25.2D, 0.8D, 1.6D, 0.4D);
            this.Text82.Guid = "1b40f1f8384648c1ae4f46b80fff04ce";
            this.Text82.HorAlignment = StiTextHorAlignment.Right;
            this.Text82.Name = "Text82";
            this.Text82.GetValue += new StiGetValueEventHandler(this.Text82__GetValue);
            this.Text82.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text82.VertAlignment = StiVertAlignment.Bottom;
            this.Text82.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text82.Brush = new StiSolidBrush(Color.Transparent);
            this.Text82.Font = new Font("Arial", 7F);
            this.Text82.Indicator = null;
            this.Text82.Interaction = null;
            this.Text82.Margins = new StiMargins(0, 0, 0, 0);
            this.Text82.TextBrush = new StiSolidBrush(Color.Black);
            this.Text82.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text82.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text96
            //
            this.Text96 = new Stimulsoft.Report.Components.StiText();
            this.Text96.CanGrow = true;
            this.Text96.CanShrink = true;
            // Sits directly under Text29 in the label column: 0.8 + 0.4 = 1.2. Its bottom edge is
            // 1.2 + 0.4 = 1.6, the same y as every end marker, so the two label cells fill the
            // lower half of the frame.
            this.Text96.ClientRectangle = new RectangleD(4.8D, 1.2D, 1.2D, 0.4D);
            this.Text96.Guid = "57a9c8d6d66a4fb1809b555cbb0feeae";
            this.Text96.Name = "Text96";
            this.Text96.GetValue += new StiGetValueEventHandler(this.Text96__GetValue);
            this.Text96.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text96.VertAlignment =  StiVertAlignment.Center;
            this.Text96.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text96.Brush = new StiSolidBrush(Color.Transparent);
            this.Text96.Font = new Font("Arial", 7F);
            this.Text96.Indicator = null;
            this.Text96.Interaction = null;
            this.Text96.Margins = new StiMargins(0, 0, 0, 0);
            this.Text96.TextBrush = new StiSolidBrush(Color.Black);
            this.Text96.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // StartPointPrimitive1
            //
            this.StartPointPrimitive1 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            // A start marker and an end marker with the same ReferenceToGuid form the two corners
            // of one drawn line or rectangle. If either the pair's ReferenceToGuid or one marker's
            // position is changed on its own, the shape is lost or skewed.
            this.StartPointPrimitive1.ClientRectangle = new RectangleD(0D, 0D, 0D, 0D);
            this.StartPointPrimitive1.Name = "StartPointPrimitive1";
            this.StartPointPrimitive1.ReferenceToGuid = "973b8f347c72450e8d65effc1c959682";
            // Markers carry no Guid of their own. They are identified only through
            // ReferenceToGuid.
            this.StartPointPrimitive1.Guid = null;
            this.StartPointPrimitive1.Interaction = null;
            //
            // EndPointPrimitive1
            //
            this.EndPointPrimitive1 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            // This pair spans from (0, 0) to (26.8, 1.6), the full width of the grid and the full
            // height of the header rows. 26.8 is the right edge of the last column.
            this.EndPointPrimitive1.ClientRectangle = new RectangleD(26.8D, 1.6D, 0D, 0D);
            this.EndPointPrimitive1.Name = "EndPointPrimitive1";
            this.EndPointPrimitive1.ReferenceToGuid = "973b8f347c72450e8d65effc1c959682";
            this.EndPointPrimitive1.Guid = null;
            this.EndPointPrimitive1.Interaction = null;
            //
            // StartPointPrimitive2
            //
            this.StartPointPrimitive2 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            // From here on, each marker pair frames one column. It starts at the column's left x
            // at the top (y = 0) and ends at the next column's x at y = 1.6.
            this.StartPointPrimitive2.ClientRectangle = new RectangleD(4.8D, 0D, 0D, 0D);
            this.StartPointPrimitive2.Name = "StartPointPrimitive2";
            this.StartPointPrimitive2.ReferenceToGuid = "00d5662de49041dd8d8bda4ebe0b0023";
            this.StartPointPrimitive2.Guid = null;
            this.StartPointPrimitive2.Interaction = null;
            //
            // EndPointPrimitive2
            //
            this.EndPointPrimitive2 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            // This pair frames the label column from 4.8 to 6. Its width is 1.2, the same as
            // Text29 and Text96.
            this.EndPointPrimitive2.ClientRectangle = new RectangleD(6D, 1.6D, 0D, 0D);
            this.EndPointPrimitive2.Name = "EndPointPrimitive2";
            this.EndPointPrimitive2.ReferenceToGuid = "00d5662de49041dd8d8bda4ebe0b0023";
            this.EndPointPrimitive2.Guid = null;
            this.EndPointPrimitive2.Interaction = null;
            //
            // StartPointPrimitive3
            //
            this.StartPointPrimitive3 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            // Frames the column 7.6 to 9.2. The column 6 to 7.6 is left without its own frame and
            // gets its edges from the neighbouring frames and the outer one.
            this.StartPointPrimitive3.ClientRectangle = new RectangleD(7.6D, 0D, 0D, 0D);
            this.StartPointPrimitive3.Name = "StartPointPrimitive3";
            this.StartPointPrimitive3.ReferenceToGuid = "ee1d44a3b4fb417da62e3626884f194c";
            this.StartPointPrimitive3.Guid = null;
            this.StartPointPrimitive3.Interaction = null;
            //
            // EndPointPrimitive3
            //
            this.EndPointPrimitive3 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            // Ends at 9.2 = 7.6 + 1.6, so it frames exactly one column width.
            this.EndPointPrimitive3.ClientRectangle = new RectangleD(9.2D, 1.6D, 0D, 0D);
            this.EndPointPrimitive3.Name = "EndPointPrimitive3";
            this.EndPointPrimitive3.ReferenceToGuid = "ee1d44a3b4fb417da62e3626884f194c";
            this.EndPointPrimitive3.Guid = null;
            this.EndPointPrimitive3.Interaction = null;
            //
            // StartPointPrimitive4
            //
            this.StartPointPrimitive4 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            // Frames the column 10.8 to 12.4. Columns are framed alternately, every second one.
            this.StartPointPrimitive4.ClientRectangle = new RectangleD(10.8D, 0D, 0D, 0D);
            this.StartPointPrimitive4.Name = "StartPointPrimitive4";
            this.StartPointPrimitive4.ReferenceToGuid = "bed1a076812e4944b03d8ccfb428d7b3";
            this.StartPointPrimitive4.Guid = null;
            this.StartPointPrimitive4.Interaction = null;
            //
            // EndPointPrimitive4
            //
            this.EndPointPrimitive4 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            this.EndPointPrimitive4.ClientRectangle = new RectangleD(12.4D, 1.6D, 0D, 0D);
            this.EndPointPrimitive4.Name = "EndPointPrimitive4";
            this.EndPointPrimitive4.ReferenceToGuid = "bed1a076812e4944b03d8ccfb428d7b3";
            this.EndPointPrimitive4.Guid = null;
            this.EndPointPrimitive4.Interaction = null;
            //
            // StartPointPrimitive5
            //
            this.StartPointPrimitive5 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            // Frames the column 14 to 15.6.
            this.StartPointPrimitive5.ClientRectangle = new RectangleD(14D, 0D, 0D, 0D);
            this.StartPointPrimitive5.Name = "StartPointPrimitive5";
            this.StartPointPrimitive5.ReferenceToGuid = "92bd83adb6d943b18e8e0b6c8fd2f935";
            this.StartPointPrimitive5.Guid = null;
            this.StartPointPrimitive5.Interaction = null;
            //
            // EndPointPrimitive5
            //
            this.EndPointPrimitive5 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            this.EndPointPrimitive5.ClientRectangle = new RectangleD(15.6D, 1.6D, 0D, 0D);
            this.EndPointPrimitive5.Name = "EndPointPrimitive5";
            this.EndPointPrimitive5.ReferenceToGuid = "92bd83adb6d943b18e8e0b6c8fd2f935";
            this.EndPointPrimitive5.Guid = null;
            this.EndPointPrimitive5.Interaction = null;
            //
            // StartPointPrimitive6
            //
            this.StartPointPrimitive6 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            // Frames the column 17.2 to 18.8.
            this.StartPointPrimitive6.ClientRectangle = new RectangleD(17.2D, 0D, 0D, 0D);
            this.StartPointPrimitive6.Name = "StartPointPrimitive6";
            this.StartPointPrimitive6.ReferenceToGuid = "9e281a95a6e542c7a7817513b5043fe0";
            this.StartPointPrimitive6.Guid = null;
            this.StartPointPrimitive6.Interaction = null;
            //
            // EndPointPrimitive6
            //
            this.EndPointPrimitive6 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            this.EndPointPrimitive6.ClientRectangle = new RectangleD(18.8D, 1.6D, 0D, 0D);
            this.EndPointPrimitive6.Name = "EndPointPrimitive6";
            this.EndPointPrimitive6.ReferenceToGuid = "9e281a95a6e542c7a7817513b5043fe0";
            this.EndPointPrimitive6.Guid = null;
            this.EndPointPrimitive6.Interaction = null;
            //
            // StartPointPrimitive7
            //
            this.StartPointPrimitive7 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            // Frames the column 20.4 to 22.
            this.StartPointPrimitive7.ClientRectangle = new RectangleD(20.4D, 0D, 0D, 0D);
            this.StartPointPrimitive7.Name = "StartPointPrimitive7";
            this.StartPointPrimitive7.ReferenceToGuid = "6ab5751ab2c74145ad62cc0dfd7a8773";
            this.StartPointPrimitive7.Guid = null;
            this.StartPointPrimitive7.Interaction = null;
            //
            // EndPointPrimitive7
            //
            this.EndPointPrimitive7 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            this.EndPointPrimitive7.ClientRectangle = new RectangleD(22D, 1.6D, 0D, 0D);
            this.EndPointPrimitive7.Name = "EndPointPrimitive7";
            this.EndPointPrimitive7.ReferenceToGuid = "6ab5751ab2c74145ad62cc0dfd7a8773";
            this.EndPointPrimitive7.Guid = null;
            this.EndPointPrimitive7.Interaction = null;
            //
            // StartPointPrimitive8
            //
            this.StartPointPrimitive8 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
            // Frames the column 23.6 to 25.2. The last column, 25.2 to 26.8, is bounded only by
            // the outer frame.
            this.StartPointPrimitive8.ClientRectangle = new RectangleD(23.6D, 0D, 0D, 0D);
            this.StartPointPrimitive8.Name = "StartPointPrimitive8";
            this.StartPointPrimitive8.ReferenceToGuid = "60b05534da0047de988a44d23c5bae05";
            this.StartPointPrimitive8.Guid = null;
            this.StartPointPrimitive8.Interaction = null;
            //
            // EndPointPrimitive8
            //
            this.EndPointPrimitive8 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
            this.EndPointPrimitive8.ClientRectangle = new RectangleD(25.2D, 1.6D, 0D, 0D);
            this.EndPointPrimitive8.Name = "EndPointPrimitive8";
            this.EndPointPrimitive8.ReferenceToGuid = "60b05534da0047de988a44d23c5bae05";
            this.EndPointPrimitive8.Guid = null;
            this.EndPointPrimitive8.Interaction = null;
            //
            // DatapreCargaValores
            //
            this.DatapreCargaValores.Guid = null;
            this.DatapreCargaValores.Interaction = null;
            this.DatapreCargaValores.MasterComponent = null;
            //
            // GroupFooterBand1
            //
            this.GroupFooterBand1 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            // CanShrink lets the footer give back unused height when its cells print little or
            // nothing.
            this.GroupFooterBand1.CanShrink = true;
            // The footer is 26.9 wide, slightly more than the 26.8 grid edge, so the last column
            // fits inside it. It starts at y = 10.6 on the page layout.
            this.GroupFooterBand1.ClientRectangle = new RectangleD(0D, 10.6D, 26.9D, 1.6D);
            this.GroupFooterBand1.Name = "GroupFooterBand1";
            this.GroupFooterBand1.Border = new StiBorder(StiBorderSides.None, Color.Black, 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.GroupFooterBand1.Brush = new StiSolidBrush(Color.Transparent);
            //
            // Text26
            //
            this.Text26 = new Stimulsoft.Report.Components.StiText();
            // The footer totals form two rows per column, at y = 0.2 and y = 0.6: 0.2 + 0.4 = 0.6.
            // Each pair keeps its column's x and 1.6 width, so a total sits under its column.
            this.Text26.ClientRectangle = new RectangleD(6D, 0.2D, 1.6D, 0.4D);
            this.Text26.HorAlignment = StiTextHorAlignment.Right;
            this.Text26.Name = "Text26";
            this.Text26.GetValue += new StiGetValueEventHandler(this.Text26__GetValue);
            this.Text26.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            // The border colour has no visible effect while no sides are enabled. It only shows if
            // sides are turned on.
            this.Text26.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text26.Brush = new StiSolidBrush(Color.Transparent);
            // Bold marks these cells as totals, apart from the regular 7 pt header cells.
            this.Text26.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text26.Guid = null;
            this.Text26.Indicator = null;
            this.Text26.Interaction = null;
            this.Text26.Margins = new StiMargins(0, 0, 0, 0);
            this.Text26.TextBrush = new StiSolidBrush(Color.Black);
            // Footer cells share one set of format arguments, and it is not the set used by the
            // header cells. Any change must be made to all footer cells together.
            this.Text26.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text26.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text44
            //
            this.Text44 = new Stimulsoft.Report.Components.StiText();
            // Second total row for the first numeric column. It sits directly under Text26.
            this.Text44.ClientRectangle = new RectangleD(6D, 0.6D, 1.6D, 0.4D);
            this.Text44.Guid = "105076b0a15541bc888f6593e9a95dbb";
            this.Text44.HorAlignment = StiTextHorAlignment.Right;
            this.Text44.Name = "Text44";
            this.Text44.GetValue += new StiGetValueEventHandler(this.Text44__GetValue);
            this.Text44.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text44.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text44.Brush = new StiSolidBrush(Color.Transparent);
            this.Text44.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text44.Indicator = null;
            this.Text44.Interaction = null;
            this.Text44.Margins = new StiMargins(0, 0, 0, 0);
            this.Text44.TextBrush = new StiSolidBrush(Color.Black);
            this.Text44.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text44.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text45
            //
            this.Text45 = new Stimulsoft.Report.Components.StiText();
            // Second numeric column, x = 7.6, top total row.
            this.Text45.ClientRectangle = new RectangleD(7.6D, 0.2D, 1.6D, 0.4D);
            this.Text45.Guid = "c36a24f04f6a4b549d1ce0afe84acc5a";
            this.Text45.HorAlignment = StiTextHorAlignment.Right;
            this.Text45.Name = "Text45";
            this.Text45.GetValue += new StiGetValueEventHandler(this.Text45__GetValue);
            // These footer cells use type None, while Text26, Text44 and Text65 use Expression.
            // The value still comes from the GetValue handler subscribed above.
            this.Text45.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text45.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text45.Brush = new StiSolidBrush(Color.Transparent);
            this.Text45.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text45.Indicator = null;
            this.Text45.Interaction = null;
            this.Text45.Margins = new StiMargins(0, 0, 0, 0);
            this.Text45.TextBrush = new StiSolidBrush(Color.Black);
            this.Text45.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text45.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text46
            //
            this.Text46 = new Stimulsoft.Report.Components.StiText();
            this.Text46.ClientRectangle = new RectangleD(7.6D, 0.6D, 1.6D, 0.4D);
            this.Text46.Guid = "7fafcefdfec0453db96a4aeda0abf2e3";
            this.Text46.HorAlignment = StiTextHorAlignment.Right;
            this.Text46.Name = "Text46";
            this.Text46.GetValue += new StiGetValueEventHandler(this.Text46__GetValue);
            this.Text46.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text46.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text46.Brush = new StiSolidBrush(Color.Transparent);
            this.Text46.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text46.Indicator = null;
            this.Text46.Interaction = null;
            this.Text46.Margins = new StiMargins(0, 0, 0, 0);
            this.Text46.TextBrush = new StiSolidBrush(Color.Black);
            this.Text46.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text46.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text47
            //
            this.Text47 = new Stimulsoft.Report.Components.StiText();
            // Third numeric column, x = 9.2, top total row. The cell under it at 0.6 has the same
            // x.
            this.Text47.ClientRectangle = new RectangleD(9.2D, 0.2D, 1.6D, 0.4D);
            this.Text47.Guid = "16d61b6386ef4b299332336043440cff";
            this.Text47.HorAlignment = StiTextHorAlignment.Right;
            this.Text47.Name = "Text47";
            this.Text47.GetValue += new StiGetValueEventHandler(this.Text47__GetValue);
            this.Text47.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text47.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text47.Brush = new StiSolidBrush(Color.Transparent);
            this.Text47.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text47.Indicator = null;
            this.Text47.Interaction = null;
            this.Text47.Margins = new StiMargins(0, 0, 0, 0);
            this.Text47.TextBrush = new StiSolidBrush(Color.Black);
            this.Text47.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text47.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text48
            //
            this.Text48 = new Stimulsoft.Report.Components.StiText();
            this.Text48.ClientRectangle = new RectangleD(9.2D, 0.6D, 1.6D, 0.4D);
            this.Text48.Guid = "31f88f4cef9b4a29b70dafde99bfbe09";
            this.Text48.HorAlignment = StiTextHorAlignment.Right;
            this.Text48.Name = "Text48";
            this.Text48.GetValue += new StiGetValueEventHandler(this.Text48__GetValue);
            this.Text48.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text48.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text48.Brush = new StiSolidBrush(Color.Transparent);
            this.Text48.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text48.Indicator = null;
            this.Text48.Interaction = null;
            this.Text48.Margins = new StiMargins(0, 0, 0, 0);
            this.Text48.TextBrush = new StiSolidBrush(Color.Black);
            this.Text48.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text48.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text49
            //
            this.Text49 = new Stimulsoft.Report.Components.StiText();
            // Column at x = 10.8, top total row.
            this.Text49.ClientRectangle = new RectangleD(10.8D, 0.2D, 1.6D, 0.4D);
            this.Text49.Guid = "a21176a427544b71a894dbc883556042";
            this.Text49.HorAlignment = StiTextHorAlignment.Right;
            this.Text49.Name = "Text49";
            this.Text49.GetValue += new StiGetValueEventHandler(this.Text49__GetValue);
            this.Text49.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text49.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text49.Brush = new StiSolidBrush(Color.Transparent);
            this.Text49.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text49.Indicator = null;
            this.Text49.Interaction = null;
            this.Text49.Margins = new StiMargins(0, 0, 0, 0);
            this.Text49.TextBrush = new StiSolidBrush(Color.Black);
            this.Text49.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text49.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text50
            //
            this.Text50 = new Stimulsoft.Report.Components.StiText();
            this.Text50.ClientRectangle = new RectangleD(10.8D, 0.6D, 1.6D, 0.4D);
            this.Text50.Guid = "d7859400b6a249959e9eba82c8ed6d96";
            this.Text50.HorAlignment = StiTextHorAlignment.Right;
            this.Text50.Name = "Text50";
            this.Text50.GetValue += new StiGetValueEventHandler(this.Text50__GetValue);
            this.Text50.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text50.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text50.Brush = new StiSolidBrush(Color.Transparent);
            this.Text50.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text50.Indicator = null;
            this.Text50.Interaction = null;
            this.Text50.Margins = new StiMargins(0, 0, 0, 0);
            this.Text50.TextBrush = new StiSolidBrush(Color.Black);
            this.Text50.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text50.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text51
            //
            this.Text51 = new Stimulsoft.Report.Components.StiText();
            // Column at x = 12.4, top total row.
            this.Text51.ClientRectangle = new RectangleD(12.4D, 0.2D, 1.6D, 0.4D);
            this.Text51.Guid = "7f8f675c244b43669411ce2f87719dcc";
            this.Text51.HorAlignment = StiTextHorAlignment.Right;
            this.Text51.Name = "Text51";
            this.Text51.GetValue += new StiGetValueEventHandler(this.Text51__GetValue);
            this.Text51.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text51.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text51.Brush = new StiSolidBrush(Color.Transparent);
            this.Text51.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text51.Indicator = null;
            this.Text51.Interaction = null;
            this.Text51.Margins = new StiMargins(0, 0, 0, 0);
            this.Text51.TextBrush = new StiSolidBrush(Color.Black);
            this.Text51.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text51.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text52
            //
            this.Text52 = new Stimulsoft.Report.Components.StiText();
            this.Text52.ClientRectangle = new RectangleD(12.4D, 0.6D, 1.6D, 0.4D);
            this.Text52.Guid = "b4bf1d6e49ed491cb0f0d1724b74df4e";
            this.Text52.HorAlignment = StiTextHorAlignment.Right;
            this.Text52.Name = "Text52";
            this.Text52.GetValue += new StiGetValueEventHandler(this.Text52__GetValue);
            this.Text52.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text52.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text52.Brush = new StiSolidBrush(Color.Transparent);
            this.Text52.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text52.Indicator = null;
            this.Text52.Interaction = null;
            this.Text52.Margins = new StiMargins(0, 0, 0, 0);
            this.Text52.TextBrush = new StiSolidBrush(Color.Black);
            this.Text52.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text52.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text53
            //
            this.Text53 = new Stimulsoft.Report.Components.StiText();
            // Column at x = 14, top total row.
            this.Text53.ClientRectangle = new RectangleD(14D, 0.2D, 1.6D, 0.4D);
            this.Text53.Guid = "9f4d304367e74ebfb714d6e0718d95f9";
            this.Text53.HorAlignment = StiTextHorAlignment.Right;
            this.Text53.Name = "Text53";
            this.Text53.GetValue += new StiGetValueEventHandler(this.Text53__GetValue);
            this.Text53.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text53.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text53.Brush = new StiSolidBrush(Color.Transparent);
            this.Text53.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text53.Indicator = null;
            this.Text53.Interaction = null;
            this.Text53.Margins = new StiMargins(0, 0, 0, 0);
            this.Text53.TextBrush = new StiSolidBrush(Color.Black);
            this.Text53.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text53.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text54
            //
            this.Text54 = new Stimulsoft.Report.Components.StiText();
            this.Text54.ClientRectangle = new RectangleD(14D, 0.6D, 1.6D, 0.4D);
            this.Text54.Guid = "8c5d4017f1d14579a7330f5efbc6965a";
            this.Text54.HorAlignment = StiTextHorAlignment.Right;
            this.Text54.Name = "Text54";
            this.Text54.GetValue += new StiGetValueEventHandler(this.Text54__GetValue);
            this.Text54.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text54.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text54.Brush = new StiSolidBrush(Color.Transparent);
            this.Text54.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text54.Indicator = null;
            this.Text54.Interaction = null;
            this.Text54.Margins = new StiMargins(0, 0, 0, 0);
            this.Text54.TextBrush = new StiSolidBrush(Color.Black);
            this.Text54.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text54.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text55
            //
            this.Text55 = new Stimulsoft.Report.Components.StiText();
            // Column at x = 15.6, top total row.
            this.Text55.ClientRectangle = new RectangleD(15.6D, 0.2D, 1.6D, 0.4D);
            this.Text55.Guid = "61c27957640245a896654bb2dfc868b0";
            this.Text55.HorAlignment = StiTextHorAlignment.Right;
            this.Text55.Name = "Text55";
            this.Text55.GetValue += new StiGetValueEventHandler(this.Text55__GetValue);
            this.Text55.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text55.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text55.Brush = new StiSolidBrush(Color.Transparent);
            this.Text55.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text55.Indicator = null;
            this.Text55.Interaction = null;
            this.Text55.Margins = new StiMargins(0, 0, 0, 0);
            this.Text55.TextBrush = new StiSolidBrush(Color.Black);
            this.Text55.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text55.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text56
            //
            this.Text56 = new Stimulsoft.Report.Components.StiText();
            this.Text56.ClientRectangle = new RectangleD(15.6D, 0.6D, 1.6D, 0.4D);
            this.Text56.Guid = "1ad6d148852c465abc7f22e2e55a0b60";
            this.Text56.HorAlignment = StiTextHorAlignment.Right;
            this.Text56.Name = "Text56";
            this.Text56.GetValue += new StiGetValueEventHandler(this.Text56__GetValue);
            this.Text56.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text56.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text56.Brush = new StiSolidBrush(Color.Transparent);
            this.Text56.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text56.Indicator = null;
            this.Text56.Interaction = null;
            this.Text56.Margins = new StiMargins(0, 0, 0, 0);
            this.Text56.TextBrush = new StiSolidBrush(Color.Black);
            this.Text56.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text56.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text57
            //
            this.Text57 = new Stimulsoft.Report.Components.StiText();
            // Column at x = 17.2, top total row.
            this.Text57.ClientRectangle = new RectangleD(17.2D, 0.2D, 1.6D, 0.4D);
            this.Text57.Guid = "9fbac8d069da4b17bdf8a51e113c4b27";
            this.Text57.HorAlignment = StiTextHorAlignment.Right;
            this.Text57.Name = "Text57";
            this.Text57.GetValue += new StiGetValueEventHandler(this.Text57__GetValue);
            this.Text57.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text57.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text57.Brush = new StiSolidBrush(Color.Transparent);
            this.Text57.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text57.Indicator = null;
            this.Text57.Interaction = null;
            this.Text57.Margins = new StiMargins(0, 0, 0, 0);
            this.Text57.TextBrush = new StiSolidBrush(Color.Black);
            this.Text57.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text57.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text58
            //
            this.Text58 = new Stimulsoft.Report.Components.StiText();
            this.Text58.ClientRectangle = new RectangleD(17.2D, 0.6D, 1.6D, 0.4D);
            this.Text58.Guid = "384b3b8977504e9eb4713f41c897066e";
            this.Text58.HorAlignment = StiTextHorAlignment.Right;
            this.Text58.Name = "Text58";
            this.Text58.GetValue += new StiGetValueEventHandler(this.Text58__GetValue);
            this.Text58.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text58.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text58.Brush = new StiSolidBrush(Color.Transparent);
            this.Text58.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text58.Indicator = null;
            this.Text58.Interaction = null;
            this.Text58.Margins = new StiMargins(0, 0, 0, 0);
            this.Text58.TextBrush = new StiSolidBrush(Color.Black);
            this.Text58.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text58.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text59
            //
            this.Text59 = new Stimulsoft.Report.Components.StiText();
            // Column at x = 18.8, top total row.
            this.Text59.ClientRectangle = new RectangleD(18.8D, 0.2D, 1.6D, 0.4D);
            this.Text59.Guid = "af504273747a4000a2d46614d756ec97";
            this.Text59.HorAlignment = StiTextHorAlignment.Right;
            this.Text59.Name = "Text59";
            this.Text59.GetValue += new StiGetValueEventHandler(this.Text59__GetValue);
            this.Text59.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text59.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text59.Brush = new StiSolidBrush(Color.Transparent);
            this.Text59.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text59.Indicator = null;
            this.Text59.Interaction = null;
            this.Text59.Margins = new StiMargins(0, 0, 0, 0);
            this.Text59.TextBrush = new StiSolidBrush(Color.Black);
            this.Text59.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text59.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text60
            //
            this.Text60 = new Stimulsoft.Report.Components.StiText();
            this.Text60.ClientRectangle = new RectangleD(18.8D, 0.6D, 1.6D, 0.4D);
            this.Text60.Guid = "446df8dc3cc64baa94a8a5165e292d2a";
            this.Text60.HorAlignment = StiTextHorAlignment.Right;
            this.Text60.Name = "Text60";
            this.Text60.GetValue += new StiGetValueEventHandler(this.Text60__GetValue);
            this.Text60.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text60.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text60.Brush = new StiSolidBrush(Color.Transparent);
            this.Text60.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text60.Indicator = null;
            this.Text60.Interaction = null;
            this.Text60.Margins = new StiMargins(0, 0, 0, 0);
            this.Text60.TextBrush = new StiSolidBrush(Color.Black);
            this.Text60.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text60.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text61
            //
            this.Text61 = new Stimulsoft.Report.Components.StiText();
            // Column at x = 20.4, top total row.
            this.Text61.ClientRectangle = new RectangleD(20.4D, 0.2D, 1.6D, 0.4D);
            this.Text61.Guid = "8ee32400f826427386c8208887625b63";
            this.Text61.HorAlignment = StiTextHorAlignment.Right;
            this.Text61.Name = "Text61";
            this.Text61.GetValue += new StiGetValueEventHandler(this.Text61__GetValue);
            this.Text61.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text61.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text61.Brush = new StiSolidBrush(Color.Transparent);
            this.Text61.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text61.Indicator = null;
            this.Text61.Interaction = null;
            this.Text61.Margins = new StiMargins(0, 0, 0, 0);
            this.Text61.TextBrush = new StiSolidBrush(Color.Black);
            this.Text61.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text61.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text62
            //
            this.Text62 = new Stimulsoft.Report.Components.StiText();
            this.Text62.ClientRectangle = new RectangleD(20.4D, 0.6D, 1.6D, 0.4D);
            this.Text62.Guid = "db66e187bdcb4c3289de6bb87add9e6d";
            this.Text62.HorAlignment = StiTextHorAlignment.Right;
            this.Text62.Name = "Text62";
            this.Text62.GetValue += new StiGetValueEventHandler(this.Text62__GetValue);
            this.Text62.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text62.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text62.Brush = new StiSolidBrush(Color.Transparent);
            this.Text62.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text62.Indicator = null;
            this.Text62.Interaction = null;
            this.Text62.Margins = new StiMargins(0, 0, 0, 0);
            this.Text62.TextBrush = new StiSolidBrush(Color.Black);
            this.Text62.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text62.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text63
            //
            this.Text63 = new Stimulsoft.Report.Components.StiText();
            // Column at x = 22, top total row.
            this.Text63.ClientRectangle = new RectangleD(22D, 0.2D, 1.6D, 0.4D);
            this.Text63.Guid = "7d194b29ca954a4fb4a042c886a1eb1b";
            this.Text63.HorAlignment = StiTextHorAlignment.Right;
            this.Text63.Name = "Text63";
            this.Text63.GetValue += new StiGetValueEventHandler(this.Text63__GetValue);
            this.Text63.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text63.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text63.Brush = new StiSolidBrush(Color.Transparent);
            this.Text63.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text63.Indicator = null;
            this.Text63.Interaction = null;
            this.Text63.Margins = new StiMargins(0, 0, 0, 0);
            this.Text63.TextBrush = new StiSolidBrush(Color.Black);
            this.Text63.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text63.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text64
            //           
            this.Text64 = new Stimulsoft.Report.Components.StiText();
            this.Text64.ClientRectangle = new RectangleD(22D, 0.6D, 1.6D, 0.4D);
            this.Text64.Guid = "f6f3ce73a2ef4832b358944b3dc6fafa";
            this.Text64.HorAlignment = StiTextHorAlignment.Right;
            this.Text64.Name = "Text64";
            this.Text64.GetValue += new StiGetValueEventHandler(this.Text64__GetValue);
            this.Text64.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text64.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text64.Brush = new StiSolidBrush(Color.Transparent);
            this.Text64.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text64.Indicator = null;
            this.Text64.Interaction = null;
            this.Text64.Margins = new StiMargins(0, 0, 0, 0);
            this.Text64.TextBrush = new StiSolidBrush(Color.Black);
            this.Text64.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text64.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text65
            //
            this.Text65 = new Stimulsoft.Report.Components.StiText();
            // Column at x = 23.6, top total row. It uses type Expression, like the first column's
            // totals.
            this.Text65.ClientRectangle = new RectangleD(23.6D, 0.2D, 1.6D, 0.4D);
            this.Text65.Guid = "a0ea335cc43a42129bcd971f983c3102";
            this.Text65.HorAlignment = StiTextHorAlignment.Right;
            this.Text65.Name = "Text65";
            this.Text65.GetValue += new StiGetValueEventHandler(this.Text65__GetValue);
            this.Text65.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text65.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text65.Brush = new StiSolidBrush(Color.Transparent);
            this.Text65.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text65.Indicator = null;
            this.Text65.Interaction = null;
            this.Text65.Margins = new StiMargins(0, 0, 0, 0);
            this.Text65.TextBrush = new StiSolidBrush(Color.Black);
            this.Text65.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ".", 0, ".", 3, true, false, " ");
            this.Text65.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            //
            // Text66
            //
            this.Text66 = new Stimulsoft.Report.Components.StiText();
            // Second total row at x = 23.6. Its setup goes on in the next step of the chain.
            this.Text66.ClientRectangle = new RectangleD(23.6D, 0.6D, 1.6D, 0.4D);
            this.Text66.Guid = "bc0e8e7e83594db89ed2bd4be0adb153";
            this.Text66.HorAlignment = StiTextHorAlignment.Right;
            this.Text66.Name = "Text66";
            this.Text66.GetValue += new StiGetValueEventHandler(this.Text66__GetValue);
            this.Text66.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text66.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1.0D, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text66.Brush = new StiSolidBrush(Color.Transparent);
            this.Text66.Font = new Font("Arial", 7.0F, FontStyle.Bold);
            // Next step of the setup chain. It has to stay the last statement so that everything
            // above is configured before it runs.
            InitializeComponent4();
        }
    }
}
