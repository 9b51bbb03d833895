namespace Reports
{
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Chart;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Components.TextFormats;
    using Stimulsoft.Report.Design;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Engine;
    using Stimulsoft.Report.Events;
    using System;
    using System.CodeDom.Compiler;
    using System.Data;
    using System.Drawing;
    using System.Drawing.Design;
    using System.Drawing.Imaging;
    using System.Drawing.Printing;
    using System.Drawing.Text;
    using System.Resources;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// Информе
    /// </summary>
    public partial class Report : StiReport
    {
        /// <summary>
        /// Инициализация компонентов
        /// </summary>
        public void InitializeComponent3()
        {
            // The column at x 7.6, 2.4 wide, ends at 10.0. Its cells step down by 0.6: 4.8, 5.4,
            // 6.0, 6.6, then the total at 7.2. Each cell is as tall as the step, so borders meet
            // without gaps or overlap.
            this.Text99 = new StiText();
            ((StiComponent)this.Text99).ClientRectangle = new RectangleD(7.6, 4.8, 2.4, 0.6);
            ((StiComponent)this.Text99).Guid = "08392f7fafd242a6b4202971fb2cf4b7";
            // Figures are centred within their column. Right-aligning them would line up the
            // digits across rows.
            this.Text99.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text99).Name = "Text99";
            ((StiSimpleText)this.Text99).GetValue += new StiGetValueEventHandler(this.Text99__GetValue);
            // The cell's text comes from its GetValue handler, wired just above. Renaming the
            // handler means updating this wiring too.
            this.Text99.Type = StiSystemTextType.Expression;
            // Only the right side is drawn. Neighbouring cells supply the left edge, which avoids
            // doubled lines where two cells touch.
            this.Text99.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text99.Brush = new StiSolidBrush(Color.Transparent);
            this.Text99.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text99.Indicator = null;
            ((StiComponent)this.Text99).Interaction = null;
            // Zero margins let the text use the whole cell. With centre alignment, an N0 figure
            // must fit within 2.4 or 2.8 at 9 points.
            this.Text99.Margins = new StiMargins(0, 0, 0, 0);
            this.Text99.TextBrush = new StiSolidBrush(Color.Black);
            // N0 prints grouped thousands with no decimals, so 1234567.4 shows as "1,234,567"
            // under a culture that uses commas. Separators follow the current culture, and
            // fractions are rounded away on screen only.
            this.Text99.TextFormat = new StiCustomFormatService("N0");
            this.Text99.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // This is the text under the horizontal line. Keep its x and width in step with
            // HorizontalLinePrimitive1 so the line stays centred over it.
            this.Text100 = new StiText();
            ((StiComponent)this.Text100).ClientRectangle = new RectangleD(9.8, 11, 10.4, 0.8);
            this.Text100.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text100).Name = "Text100";
            ((StiSimpleText)this.Text100).GetValue += new StiGetValueEventHandler(this.Text100__GetValue);
            this.Text100.Type = StiSystemTextType.Expression;
            this.Text100.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text100.Brush = new StiSolidBrush(Color.Transparent);
            this.Text100.Font = new Font("Arial", 9f, FontStyle.Bold);
            ((StiComponent)this.Text100).Guid = null;
            this.Text100.Indicator = null;
            ((StiComponent)this.Text100).Interaction = null;
            this.Text100.Margins = new StiMargins(0, 0, 0, 0);
            this.Text100.TextBrush = new StiSolidBrush(Color.Black);
            // The third flag turns on word wrap, so longer text breaks inside the 10.4 width
            // instead of running past the line.
            this.Text100.TextOptions = new StiTextOptions(false, false, true, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text101 = new StiText();
            ((StiComponent)this.Text101).ClientRectangle = new RectangleD(7.6, 5.4, 2.4, 0.6);
            ((StiComponent)this.Text101).Guid = "e2070c2c44364c61a4dd4bb3f48ebfd3";
            this.Text101.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text101).Name = "Text101";
            ((StiSimpleText)this.Text101).GetValue += new StiGetValueEventHandler(this.Text101__GetValue);
            this.Text101.Type = StiSystemTextType.Expression;
            this.Text101.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text101.Brush = new StiSolidBrush(Color.Transparent);
            this.Text101.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text101.Indicator = null;
            ((StiComponent)this.Text101).Interaction = null;
            this.Text101.Margins = new StiMargins(0, 0, 0, 0);
            this.Text101.TextBrush = new StiSolidBrush(Color.Black);
            this.Text101.TextFormat = new StiCustomFormatService("N0");
            this.Text101.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text102 = new StiText();
            ((StiComponent)this.Text102).ClientRectangle = new RectangleD(7.6, 6, 2.4, 0.6);
            ((StiComponent)this.Text102).Guid = "673492378d014450b6d9798076ff6672";
            this.Text102.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text102).Name = "Text102";
            ((StiSimpleText)this.Text102).GetValue += new StiGetValueEventHandler(this.Text102__GetValue);
            this.Text102.Type = StiSystemTextType.Expression;
            this.Text102.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text102.Brush = new StiSolidBrush(Color.Transparent);
            this.Text102.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text102.Indicator = null;
            ((StiComponent)this.Text102).Interaction = null;
            this.Text102.Margins = new StiMargins(0, 0, 0, 0);
            this.Text102.TextBrush = new StiSolidBrush(Color.Black);
            this.Text102.TextFormat = new StiCustomFormatService("N0");
            this.Text102.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text103 = new StiText();
            ((StiComponent)this.Text103).ClientRectangle = new RectangleD(7.6, 6.6, 2.4, 0.6);
            ((StiComponent)this.Text103).Guid = "035b9612648a4e2783d5b82e781a63a5";
            this.Text103.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text103).Name = "Text103";
            ((StiSimpleText)this.Text103).GetValue += new StiGetValueEventHandler(this.Text103__GetValue);
            this.Text103.Type = StiSystemTextType.Expression;
            this.Text103.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text103.Brush = new StiSolidBrush(Color.Transparent);
            this.Text103.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text103.Indicator = null;
            ((StiComponent)this.Text103).Interaction = null;
            this.Text103.Margins = new StiMargins(0, 0, 0, 0);
            this.Text103.TextBrush = new StiSolidBrush(Color.Black);
            this.Text103.TextFormat = new StiCustomFormatService("N0");
            this.Text103.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text104 = new StiText();
            ((StiComponent)this.Text104).ClientRectangle = new RectangleD(7.6, 7.2, 2.4, 0.6);
            ((StiComponent)this.Text104).Guid = "859792e849244cb2a02bdd63860e2f4d";
            this.Text104.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text104).Name = "Text104";
            ((StiSimpleText)this.Text104).GetValue += new StiGetValueEventHandler(this.Text104__GetValue);
            // This cell is a Totals type while the 18.2 column's total row is an Expression.
            // Changing either one changes how its value is computed.
            this.Text104.Type = StiSystemTextType.Totals;
            // This cell is the bottom of the 7.6 column. At y 7.2 it sits one 0.6 step below the
            // row at 6.6. Its Top and Bottom borders box it off as the total row, and its Totals
            // type makes it an aggregate, unlike the Expression cells above it.
            this.Text104.Border = new StiBorder(StiBorderSides.Top | StiBorderSides.Right | StiBorderSides.Bottom, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text104.Brush = new StiSolidBrush(Color.Transparent);
            this.Text104.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text104.Indicator = null;
            ((StiComponent)this.Text104).Interaction = null;
            this.Text104.Margins = new StiMargins(0, 0, 0, 0);
            this.Text104.TextBrush = new StiSolidBrush(Color.Black);
            this.Text104.TextFormat = new StiCustomFormatService("N0");
            this.Text104.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // This column at x 12.6, 2.8 wide, ends at 15.4. It holds twelve cells at y 0, 0.6,
            // ... 6.6, one per 0.6 step, so the 7.2 row stays free for a total.
            this.Text105 = new StiText();
            ((StiComponent)this.Text105).ClientRectangle = new RectangleD(12.6, 0, 2.8, 0.6);
            ((StiComponent)this.Text105).Guid = "81793bb0bb8e42599c783006430178fc";
            this.Text105.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text105).Name = "Text105";
            ((StiSimpleText)this.Text105).GetValue += new StiGetValueEventHandler(this.Text105__GetValue);
            this.Text105.Type = StiSystemTextType.Expression;
            this.Text105.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text105.Brush = new StiSolidBrush(Color.Transparent);
            this.Text105.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text105.Indicator = null;
            ((StiComponent)this.Text105).Interaction = null;
            this.Text105.Margins = new StiMargins(0, 0, 0, 0);
            this.Text105.TextBrush = new StiSolidBrush(Color.Black);
            this.Text105.TextFormat = new StiCustomFormatService("N0");
            this.Text105.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text106 = new StiText();
            ((StiComponent)this.Text106).ClientRectangle = new RectangleD(12.6, 0.6, 2.8, 0.6);
            ((StiComponent)this.Text106).Guid = "9598d64577f44660968398aa97ef70c1";
            this.Text106.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text106).Name = "Text106";
            ((StiSimpleText)this.Text106).GetValue += new StiGetValueEventHandler(this.Text106__GetValue);
            this.Text106.Type = StiSystemTextType.Expression;
            this.Text106.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text106.Brush = new StiSolidBrush(Color.Transparent);
            this.Text106.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text106.Indicator = null;
            ((StiComponent)this.Text106).Interaction = null;
            this.Text106.Margins = new StiMargins(0, 0, 0, 0);
            this.Text106.TextBrush = new StiSolidBrush(Color.Black);
            this.Text106.TextFormat = new StiCustomFormatService("N0");
            this.Text106.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text107 = new StiText();
            ((StiComponent)this.Text107).ClientRectangle = new RectangleD(12.6, 1.2, 2.8, 0.6);
            ((StiComponent)this.Text107).Guid = "05b325c5efdc43668325c33ea9cea41b";
            this.Text107.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text107).Name = "Text107";
            ((StiSimpleText)this.Text107).GetValue += new StiGetValueEventHandler(this.Text107__GetValue);
            this.Text107.Type = StiSystemTextType.Expression;
            this.Text107.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text107.Brush = new StiSolidBrush(Color.Transparent);
            this.Text107.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text107.Indicator = null;
            ((StiComponent)this.Text107).Interaction = null;
            this.Text107.Margins = new StiMargins(0, 0, 0, 0);
            this.Text107.TextBrush = new StiSolidBrush(Color.Black);
            this.Text107.TextFormat = new StiCustomFormatService("N0");
            this.Text107.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text108 = new StiText();
            ((StiComponent)this.Text108).ClientRectangle = new RectangleD(12.6, 1.8, 2.8, 0.6);
            ((StiComponent)this.Text108).Guid = "c2f5ca6bafc54c13aaf985dc674809b1";
            this.Text108.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text108).Name = "Text108";
            ((StiSimpleText)this.Text108).GetValue += new StiGetValueEventHandler(this.Text108__GetValue);
            this.Text108.Type = StiSystemTextType.Expression;
            this.Text108.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text108.Brush = new StiSolidBrush(Color.Transparent);
            this.Text108.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text108.Indicator = null;
            ((StiComponent)this.Text108).Interaction = null;
            this.Text108.Margins = new StiMargins(0, 0, 0, 0);
            this.Text108.TextBrush = new StiSolidBrush(Color.Black);
            this.Text108.TextFormat = new StiCustomFormatService("N0");
            this.Text108.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text109 = new StiText();
            ((StiComponent)this.Text109).ClientRectangle = new RectangleD(12.6, 2.4, 2.8, 0.6);
            ((StiComponent)this.Text109).Guid = "49c80478067c4d9cb8fc06cbb221f073";
            this.Text109.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text109).Name = "Text109";
            ((StiSimpleText)this.Text109).GetValue += new StiGetValueEventHandler(this.Text109__GetValue);
            this.Text109.Type = StiSystemTextType.Expression;
            this.Text109.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text109.Brush = new StiSolidBrush(Color.Transparent);
            this.Text109.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text109.Indicator = null;
            ((StiComponent)this.Text109).Interaction = null;
            this.Text109.Margins = new StiMargins(0, 0, 0, 0);
            this.Text109.TextBrush = new StiSolidBrush(Color.Black);
            this.Text109.TextFormat = new StiCustomFormatService("N0");
            this.Text109.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text110 = new StiText();
            ((StiComponent)this.Text110).ClientRectangle = new RectangleD(12.6, 3, 2.8, 0.6);
            ((StiComponent)this.Text110).Guid = "193f876fc89c4d7c846816317a24d2ca";
            this.Text110.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text110).Name = "Text110";
            ((StiSimpleText)this.Text110).GetValue += new StiGetValueEventHandler(this.Text110__GetValue);
            this.Text110.Type = StiSystemTextType.Expression;
            this.Text110.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text110.Brush = new StiSolidBrush(Color.Transparent);
            this.Text110.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text110.Indicator = null;
            ((StiComponent)this.Text110).Interaction = null;
            this.Text110.Margins = new StiMargins(0, 0, 0, 0);
            this.Text110.TextBrush = new StiSolidBrush(Color.Black);
            this.Text110.TextFormat = new StiCustomFormatService("N0");
            this.Text110.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text111 = new StiText();
            ((StiComponent)this.Text111).ClientRectangle = new RectangleD(12.6, 3.6, 2.8, 0.6);
            ((StiComponent)this.Text111).Guid = "b175b8e4406645e3a1b6341014352cf0";
            this.Text111.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text111).Name = "Text111";
            ((StiSimpleText)this.Text111).GetValue += new StiGetValueEventHandler(this.Text111__GetValue);
            this.Text111.Type = StiSystemTextType.Expression;
            this.Text111.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text111.Brush = new StiSolidBrush(Color.Transparent);
            this.Text111.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text111.Indicator = null;
            ((StiComponent)this.Text111).Interaction = null;
            this.Text111.Margins = new StiMargins(0, 0, 0, 0);
            this.Text111.TextBrush = new StiSolidBrush(Color.Black);
            this.Text111.TextFormat = new StiCustomFormatService("N0");
            this.Text111.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text112 = new StiText();
            ((StiComponent)this.Text112).ClientRectangle = new RectangleD(12.6, 4.2, 2.8, 0.6);
            ((StiComponent)this.Text112).Guid = "edce8952307f4d60ad1dbbc616f7fda5";
            this.Text112.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text112).Name = "Text112";
            ((StiSimpleText)this.Text112).GetValue += new StiGetValueEventHandler(this.Text112__GetValue);
            this.Text112.Type = StiSystemTextType.Expression;
            this.Text112.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text112.Brush = new StiSolidBrush(Color.Transparent);
            this.Text112.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text112.Indicator = null;
            ((StiComponent)this.Text112).Interaction = null;
            this.Text112.Margins = new StiMargins(0, 0, 0, 0);
            this.Text112.TextBrush = new StiSolidBrush(Color.Black);
            this.Text112.TextFormat = new StiCustomFormatService("N0");
            this.Text112.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text113 = new StiText();
            ((StiComponent)this.Text113).ClientRectangle = new RectangleD(12.6, 4.8, 2.8, 0.6);
            ((StiComponent)this.Text113).Guid = "c0a4310d1bca43578d64580c557599b2";
            this.Text113.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text113).Name = "Text113";
            ((StiSimpleText)this.Text113).GetValue += new StiGetValueEventHandler(this.Text113__GetValue);
            this.Text113.Type = StiSystemTextType.Expression;
            this.Text113.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text113.Brush = new StiSolidBrush(Color.Transparent);
            this.Text113.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text113.Indicator = null;
            ((StiComponent)this.Text113).Interaction = null;
            this.Text113.Margins = new StiMargins(0, 0, 0, 0);
            this.Text113.TextBrush = new StiSolidBrush(Color.Black);
            this.Text113.TextFormat = new StiCustomFormatService("N0");
            this.Text113.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text114 = new StiText();
            ((StiComponent)this.Text114).ClientRectangle = new RectangleD(12.6, 5.4, 2.8, 0.6);
            ((StiComponent)this.Text114).Guid = "5f300f7bdb724b8987fd35afd628a205";
            this.Text114.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text114).Name = "Text114";
            ((StiSimpleText)this.Text114).GetValue += new StiGetValueEventHandler(this.Text114__GetValue);
            this.Text114.Type = StiSystemTextType.Expression;
            this.Text114.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text114.Brush = new StiSolidBrush(Color.Transparent);
            this.Text114.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text114.Indicator = null;
            ((StiComponent)this.Text114).Interaction = null;
            this.Text114.Margins = new StiMargins(0, 0, 0, 0);
            this.Text114.TextBrush = new StiSolidBrush(Color.Black);
            this.Text114.TextFormat = new StiCustomFormatService("N0");
            this.Text114.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text115 = new StiText();
            ((StiComponent)this.Text115).ClientRectangle = new RectangleD(12.6, 6, 2.8, 0.6);
            ((StiComponent)this.Text115).Guid = "8faa5225e2454c3d8bd42d9f3c5356d2";
            this.Text115.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text115).Name = "Text115";
            ((StiSimpleText)this.Text115).GetValue += new StiGetValueEventHandler(this.Text115__GetValue);
            this.Text115.Type = StiSystemTextType.Expression;
            this.Text115.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text115.Brush = new StiSolidBrush(Color.Transparent);
            this.Text115.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text115.Indicator = null;
            ((StiComponent)this.Text115).Interaction = null;
            this.Text115.Margins = new StiMargins(0, 0, 0, 0);
            this.Text115.TextBrush = new StiSolidBrush(Color.Black);
            this.Text115.TextFormat = new StiCustomFormatService("N0");
            this.Text115.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text116 = new StiText();
            ((StiComponent)this.Text116).ClientRectangle = new RectangleD(12.6, 6.6, 2.8, 0.6);
            ((StiComponent)this.Text116).Guid = "d8b82cc53d834b4f82b597f6bc7d7d1a";
            this.Text116.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text116).Name = "Text116";
            ((StiSimpleText)this.Text116).GetValue += new StiGetValueEventHandler(this.Text116__GetValue);
            this.Text116.Type = StiSystemTextType.Expression;
            this.Text116.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text116.Brush = new StiSolidBrush(Color.Transparent);
            this.Text116.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text116.Indicator = null;
            ((StiComponent)this.Text116).Interaction = null;
            this.Text116.Margins = new StiMargins(0, 0, 0, 0);
            this.Text116.TextBrush = new StiSolidBrush(Color.Black);
            this.Text116.TextFormat = new StiCustomFormatService("N0");
            this.Text116.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // This column at x 18.2, 2.4 wide, ends at 20.6, flush with the band's right edge. Its
            // cells use the same 0.6 rows as the 12.6 column so the two line up row by row.
            this.Text8 = new StiText();
            ((StiComponent)this.Text8).ClientRectangle = new RectangleD(18.2, 0, 2.4, 0.6);
            ((StiComponent)this.Text8).Guid = "02a0fc624e354ede831a7d4756c7a5b0";
            this.Text8.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text8).Name = "Text8";
            ((StiSimpleText)this.Text8).GetValue += new StiGetValueEventHandler(this.Text8__GetValue);
            this.Text8.Type = StiSystemTextType.Expression;
            this.Text8.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text8.Brush = new StiSolidBrush(Color.Transparent);
            this.Text8.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text8.Indicator = null;
            ((StiComponent)this.Text8).Interaction = null;
            this.Text8.Margins = new StiMargins(0, 0, 0, 0);
            this.Text8.TextBrush = new StiSolidBrush(Color.Black);
            this.Text8.TextFormat = new StiCustomFormatService("N0");
            this.Text8.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text19 = new StiText();
            ((StiComponent)this.Text19).ClientRectangle = new RectangleD(18.2, 0.6, 2.4, 0.6);
            ((StiComponent)this.Text19).Guid = "e5d7cac4cdd74eae86b99bde7436f122";
            this.Text19.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text19).Name = "Text19";
            ((StiSimpleText)this.Text19).GetValue += new StiGetValueEventHandler(this.Text19__GetValue);
            this.Text19.Type = StiSystemTextType.Expression;
            this.Text19.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text19.Brush = new StiSolidBrush(Color.Transparent);
            this.Text19.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text19.Indicator = null;
            ((StiComponent)this.Text19).Interaction = null;
            this.Text19.Margins = new StiMargins(0, 0, 0, 0);
            this.Text19.TextBrush = new StiSolidBrush(Color.Black);
            this.Text19.TextFormat = new StiCustomFormatService("N0");
            this.Text19.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text20 = new StiText();
            ((StiComponent)this.Text20).ClientRectangle = new RectangleD(18.2, 1.2, 2.4, 0.6);
            ((StiComponent)this.Text20).Guid = "9f37025484214c31953f653cb5700d4d";
            this.Text20.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text20).Name = "Text20";
            ((StiSimpleText)this.Text20).GetValue += new StiGetValueEventHandler(this.Text20__GetValue);
            this.Text20.Type = StiSystemTextType.Expression;
            this.Text20.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text20.Brush = new StiSolidBrush(Color.Transparent);
            this.Text20.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text20.Indicator = null;
            ((StiComponent)this.Text20).Interaction = null;
            this.Text20.Margins = new StiMargins(0, 0, 0, 0);
            this.Text20.TextBrush = new StiSolidBrush(Color.Black);
            this.Text20.TextFormat = new StiCustomFormatService("N0");
            this.Text20.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text21 = new StiText();
            ((StiComponent)this.Text21).ClientRectangle = new RectangleD(18.2, 1.8, 2.4, 0.6);
            ((StiComponent)this.Text21).Guid = "f3beafb33d0748188838baf22fd6d7b5";
            this.Text21.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text21).Name = "Text21";
            ((StiSimpleText)this.Text21).GetValue += new StiGetValueEventHandler(this.Text21__GetValue);
            this.Text21.Type = StiSystemTextType.Expression;
            this.Text21.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text21.Brush = new StiSolidBrush(Color.Transparent);
            this.Text21.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text21.Indicator = null;
            ((StiComponent)this.Text21).Interaction = null;
            this.Text21.Margins = new StiMargins(0, 0, 0, 0);
            this.Text21.TextBrush = new StiSolidBrush(Color.Black);
            this.Text21.TextFormat = new StiCustomFormatService("N0");
            this.Text21.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text22 = new StiText();
            ((StiComponent)this.Text22).ClientRectangle = new RectangleD(18.2, 2.4, 2.4, 0.6);
            ((StiComponent)this.Text22).Guid = "86303d03b83349e694d4955867933fcd";
            this.Text22.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text22).Name = "Text22";
            ((StiSimpleText)this.Text22).GetValue += new StiGetValueEventHandler(this.Text22__GetValue);
            this.Text22.Type = StiSystemTextType.Expression;
            this.Text22.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text22.Brush = new StiSolidBrush(Color.Transparent);
            this.Text22.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text22.Indicator = null;
            ((StiComponent)this.Text22).Interaction = null;
            this.Text22.Margins = new StiMargins(0, 0, 0, 0);
            this.Text22.TextBrush = new StiSolidBrush(Color.Black);
            this.Text22.TextFormat = new StiCustomFormatService("N0");
            this.Text22.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text23 = new StiText();
            ((StiComponent)this.Text23).ClientRectangle = new RectangleD(18.2, 3, 2.4, 0.6);
            ((StiComponent)this.Text23).Guid = "202077a0433f4cf0b59d486ebae1593e";
            this.Text23.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text23).Name = "Text23";
            ((StiSimpleText)this.Text23).GetValue += new StiGetValueEventHandler(this.Text23__GetValue);
            this.Text23.Type = StiSystemTextType.Expression;
            this.Text23.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text23.Brush = new StiSolidBrush(Color.Transparent);
            this.Text23.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text23.Indicator = null;
            ((StiComponent)this.Text23).Interaction = null;
            this.Text23.Margins = new StiMargins(0, 0, 0, 0);
            this.Text23.TextBrush = new StiSolidBrush(Color.Black);
            this.Text23.TextFormat = new StiCustomFormatService("N0");
            this.Text23.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text24 = new StiText();
            ((StiComponent)this.Text24).ClientRectangle = new RectangleD(18.2, 3.6, 2.4, 0.6);
            ((StiComponent)this.Text24).Guid = "048dcfb3080a40cfabe7ab078ea26d6e";
            this.Text24.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text24).Name = "Text24";
            ((StiSimpleText)this.Text24).GetValue += new StiGetValueEventHandler(this.Text24__GetValue);
            this.Text24.Type = StiSystemTextType.Expression;
            this.Text24.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text24.Brush = new StiSolidBrush(Color.Transparent);
            this.Text24.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text24.Indicator = null;
            ((StiComponent)this.Text24).Interaction = null;
            this.Text24.Margins = new StiMargins(0, 0, 0, 0);
            this.Text24.TextBrush = new StiSolidBrush(Color.Black);
            this.Text24.TextFormat = new StiCustomFormatService("N0");
            this.Text24.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text25 = new StiText();
            ((StiComponent)this.Text25).ClientRectangle = new RectangleD(18.2, 4.2, 2.4, 0.6);
            ((StiComponent)this.Text25).Guid = "e30fbbe23792403fa15660958252a751";
            this.Text25.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text25).Name = "Text25";
            ((StiSimpleText)this.Text25).GetValue += new StiGetValueEventHandler(this.Text25__GetValue);
            this.Text25.Type = StiSystemTextType.Expression;
            this.Text25.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text25.Brush = new StiSolidBrush(Color.Transparent);
            this.Text25.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text25.Indicator = null;
            ((StiComponent)this.Text25).Interaction = null;
            this.Text25.Margins = new StiMargins(0, 0, 0, 0);
            this.Text25.TextBrush = new StiSolidBrush(Color.Black);
            this.Text25.TextFormat = new StiCustomFormatService("N0");
            this.Text25.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text26 = new StiText();
            ((StiComponent)this.Text26).ClientRectangle = new RectangleD(18.2, 4.8, 2.4, 0.6);
            ((StiComponent)this.Text26).Guid = "41309401a2e14fb3b8bd3288bc086487";
            this.Text26.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text26).Name = "Text26";
            ((StiSimpleText)this.Text26).GetValue += new StiGetValueEventHandler(this.Text26__GetValue);
            this.Text26.Type = StiSystemTextType.Expression;
            this.Text26.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text26.Brush = new StiSolidBrush(Color.Transparent);
            this.Text26.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text26.Indicator = null;
            ((StiComponent)this.Text26).Interaction = null;
            this.Text26.Margins = new StiMargins(0, 0, 0, 0);
            this.Text26.TextBrush = new StiSolidBrush(Color.Black);
            this.Text26.TextFormat = new StiCustomFormatService("N0");
            this.Text26.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text27 = new StiText();
            ((StiComponent)this.Text27).ClientRectangle = new RectangleD(18.2, 5.4, 2.4, 0.6);
            ((StiComponent)this.Text27).Guid = "fb4098bd2a38410283379ddc847bcae0";
            this.Text27.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text27).Name = "Text27";
            ((StiSimpleText)this.Text27).GetValue += new StiGetValueEventHandler(this.Text27__GetValue);
            this.Text27.Type = StiSystemTextType.Expression;
            this.Text27.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text27.Brush = new StiSolidBrush(Color.Transparent);
            this.Text27.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text27.Indicator = null;
            ((StiComponent)this.Text27).Interaction = null;
            this.Text27.Margins = new StiMargins(0, 0, 0, 0);
            this.Text27.TextBrush = new StiSolidBrush(Color.Black);
            this.Text27.TextFormat = new StiCustomFormatService("N0");
            this.Text27.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text28 = new StiText();
            ((StiComponent)this.Text28).ClientRectangle = new RectangleD(18.2, 6, 2.4, 0.6);
            ((StiComponent)this.Text28).Guid = "fffa0f42a16d486ab124c22d8bd27e6c";
            this.Text28.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text28).Name = "Text28";
            ((StiSimpleText)this.Text28).GetValue += new StiGetValueEventHandler(this.Text28__GetValue);
            this.Text28.Type = StiSystemTextType.Expression;
            this.Text28.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text28.Brush = new StiSolidBrush(Color.Transparent);
            this.Text28.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text28.Indicator = null;
            ((StiComponent)this.Text28).Interaction = null;
            this.Text28.Margins = new StiMargins(0, 0, 0, 0);
            this.Text28.TextBrush = new StiSolidBrush(Color.Black);
            this.Text28.TextFormat = new StiCustomFormatService("N0");
            this.Text28.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // This is the twelfth cell of the 18.2 column, at 6.6 = 11 × 0.6, reusing the earlier
            // naming sequence.
            this.Text117 = new StiText();
            ((StiComponent)this.Text117).ClientRectangle = new RectangleD(18.2, 6.6, 2.4, 0.6);
            ((StiComponent)this.Text117).Guid = "95e597dc9c26463eb7989ab4cbc92f4a";
            this.Text117.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text117).Name = "Text117";
            ((StiSimpleText)this.Text117).GetValue += new StiGetValueEventHandler(this.Text117__GetValue);
            this.Text117.Type = StiSystemTextType.Expression;
            this.Text117.Border = new StiBorder(StiBorderSides.Right, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text117.Brush = new StiSolidBrush(Color.Transparent);
            this.Text117.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text117.Indicator = null;
            ((StiComponent)this.Text117).Interaction = null;
            this.Text117.Margins = new StiMargins(0, 0, 0, 0);
            this.Text117.TextBrush = new StiSolidBrush(Color.Black);
            this.Text117.TextFormat = new StiCustomFormatService("N0");
            this.Text117.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // This is the total row of the 18.2 column, at 7.2 like the one in the 7.6 column.
            // Unlike that one, its value comes from an Expression handler rather than a Totals
            // aggregate.
            this.Text118 = new StiText();
            ((StiComponent)this.Text118).ClientRectangle = new RectangleD(18.2, 7.2, 2.4, 0.6);
            ((StiComponent)this.Text118).Guid = "4c18fca3c7ed4c689d5a86cccfe21a08";
            this.Text118.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text118).Name = "Text118";
            ((StiSimpleText)this.Text118).GetValue += new StiGetValueEventHandler(this.Text118__GetValue);
            this.Text118.Type = StiSystemTextType.Expression;
            // The Top and Bottom borders close off the total row. Cells above draw only their
            // right side.
            this.Text118.Border = new StiBorder(StiBorderSides.Top | StiBorderSides.Right | StiBorderSides.Bottom, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text118.Brush = new StiSolidBrush(Color.Transparent);
            this.Text118.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text118.Indicator = null;
            ((StiComponent)this.Text118).Interaction = null;
            this.Text118.Margins = new StiMargins(0, 0, 0, 0);
            this.Text118.TextBrush = new StiSolidBrush(Color.Black);
            this.Text118.TextFormat = new StiCustomFormatService("N0");
            this.Text118.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // 0.0254 high is one hundredth of an inch in centimetres, so this renders as a
            // hairline. It spans 9.6 to 20.4, which is 0.2 wider than Text100 on each side (9.8 to
            // 20.2), and sits 0.2 above it at 10.8 against 11.
            this.HorizontalLinePrimitive1 = new StiHorizontalLinePrimitive();
            ((StiComponent)this.HorizontalLinePrimitive1).ClientRectangle = new RectangleD(9.6, 10.8, 10.8, 0.0254);
            ((StiLinePrimitive)this.HorizontalLinePrimitive1).Color = Color.Black;
            ((StiBase)this.HorizontalLinePrimitive1).Name = "HorizontalLinePrimitive1";
            // Both caps use StiCapStyle.None, so the line ends flat. The size values have no
            // visible effect while the style is None.
            this.HorizontalLinePrimitive1.EndCap = new StiCap(10, StiCapStyle.None, 10, true, Color.Black);
            ((StiComponent)this.HorizontalLinePrimitive1).Guid = null;
            ((StiComponent)this.HorizontalLinePrimitive1).Interaction = null;
            this.HorizontalLinePrimitive1.StartCap = new StiCap(10, StiCapStyle.None, 10, true, Color.Black);
            ((StiComponent)this.GroupFooterBand1).Guid = null;
            ((StiComponent)this.GroupFooterBand1).Interaction = null;
            this.PorRut.ExcelSheetValue = null;
            ((StiComponent)this.PorRut).Interaction = null;
            // These 0.5 margins on each side produce the 20.6 band width used throughout: 21.6 -
            // 0.5 - 0.5.
            this.PorRut.Margins = new StiMargins(0.5, 0.5, 0.5, 0.5);
            // The watermark is black with alpha 50 of 255, about 20% opacity, so it shows as a
            // light grey behind the content.
            this.PorRut_Watermark = new StiWatermark();
            // At 100 points the watermark text spans most of the page width. A long string may be
            // clipped.
            this.PorRut_Watermark.Font = new Font("Arial", 100f);
            this.PorRut_Watermark.Image = null;
            this.PorRut_Watermark.TextBrush = new StiSolidBrush(Color.FromArgb(50, 0, 0, 0));
            // Page1 is created with a fixed Guid and name. Anything that looks up the page by name
            // depends on "Page1".
            this.Page1 = new StiPage();
            ((StiComponent)this.Page1).Guid = "6d6859afa7f64edd8ed29db295dc0fd8";
            ((StiBase)this.Page1).Name = "Page1";
            this.Page1.PageHeight = 27.9;
            // The page is Letter in centimetres: 21.6 by 27.9 matches 8.5 by 11 inches times 2.54.
            // With 0.5 margins on each side the usable width is 21.6 - 1.0 = 20.6, which is the
            // width every band below is given.
            this.Page1.PageWidth = 21.6;
            // Letter paper has to agree with the 21.6 by 27.9 size set above. Changing one without
            // the other makes printers scale or crop the page.
            this.Page1.PaperSize = PaperKind.Letter;
            ((StiContainer)this.Page1).Border = new StiBorder(StiBorderSides.None, Color.Black, 2, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            ((StiContainer)this.Page1).Brush = new StiSolidBrush(Color.Transparent);
            // The header starts at 0.4 and is 1.8 high, so it ends at 2.2. The group header below
            // starts at 3.
            this.PageHeaderBand2 = new StiPageHeaderBand();
            ((StiComponent)this.PageHeaderBand2).ClientRectangle = new RectangleD(0, 0.4, 20.6, 1.8);
            ((StiBase)this.PageHeaderBand2).Name = "PageHeaderBand2";
            ((StiContainer)this.PageHeaderBand2).Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            ((StiContainer)this.PageHeaderBand2).Brush = new StiSolidBrush(Color.Transparent);
            // The date-column text is right aligned and ends at 13.8 + 6.8 = 20.6, the right
            // margin. The date below it ends at 15.2 + 5.4 = 20.6 too, so both share one right
            // edge.
            this.Text119 = new StiText();
            ((StiComponent)this.Text119).ClientRectangle = new RectangleD(13.8, 0, 6.8, 0.4);
            ((StiComponent)this.Text119).Guid = "9efbc5b636094d33886bc2e9f7ca51da";
            this.Text119.HorAlignment = StiTextHorAlignment.Right;
            ((StiBase)this.Text119).Name = "Text119";
            ((StiSimpleText)this.Text119).GetValue += new StiGetValueEventHandler(this.Text119__GetValue);
            // DataColumn type binds the value straight to a field, unlike the Expression cells
            // whose handlers compute text.
            this.Text119.Type = StiSystemTextType.DataColumn;
            this.Text119.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text119.Brush = new StiSolidBrush(Color.Transparent);
            this.Text119.Font = new Font("Arial", 10f, FontStyle.Bold);
            this.Text119.Indicator = null;
            ((StiComponent)this.Text119).Interaction = null;
            this.Text119.Margins = new StiMargins(0, 0, 0, 0);
            // The date column and the date line below it use two different brown text brushes.
            // Both are fully opaque with alpha 255.
            this.Text119.TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
            this.Text119.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text120 = new StiText();
            ((StiComponent)this.Text120).ClientRectangle = new RectangleD(15.2, 0.4, 5.4, 0.4);
            ((StiComponent)this.Text120).Guid = "a52236983ea94586914131cdbca32233";
            this.Text120.HorAlignment = StiTextHorAlignment.Right;
            ((StiBase)this.Text120).Name = "Text120";
            ((StiSimpleText)this.Text120).GetValue += new StiGetValueEventHandler(this.Text120__GetValue);
            this.Text120.Type = StiSystemTextType.Expression;
            this.Text120.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text120.Brush = new StiSolidBrush(Color.Transparent);
            this.Text120.Font = new Font("Arial", 9f);
            this.Text120.Indicator = null;
            ((StiComponent)this.Text120).Interaction = null;
            this.Text120.Margins = new StiMargins(0, 0, 0, 0);
            this.Text120.TextBrush = new StiSolidBrush(Color.FromArgb(255, 102, 77, 38));
            // "D" is the .NET long date pattern, so the printed date's wording and order follow
            // the current culture.
            this.Text120.TextFormat = new StiDateFormatService("D", " ");
            this.Text120.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // The title is 14.4 wide starting at 3.6. Its centre is at 3.6 + 7.2 = 10.8, near the
            // middle of the 20.6 band.
            this.Text121 = new StiText();
            ((StiComponent)this.Text121).ClientRectangle = new RectangleD(3.6, 0.8, 14.4, 0.6);
            this.Text121.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text121).Name = "Text121";
            ((StiSimpleText)this.Text121).GetValue += new StiGetValueEventHandler(this.Text121__GetValue);
            this.Text121.Type = StiSystemTextType.Expression;
            // With sides set to None no border line is drawn, so the colour given here does not
            // show unless sides are added.
            this.Text121.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text121.Brush = new StiSolidBrush(Color.Transparent);
            this.Text121.Font = new Font("Arial", 9f, FontStyle.Bold);
            ((StiComponent)this.Text121).Guid = null;
            this.Text121.Indicator = null;
            ((StiComponent)this.Text121).Interaction = null;
            this.Text121.Margins = new StiMargins(0, 0, 0, 0);
            this.Text121.TextBrush = new StiSolidBrush(Color.Black);
            this.Text121.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            ((StiComponent)this.PageHeaderBand2).Guid = null;
            ((StiComponent)this.PageHeaderBand2).Interaction = null;
            this.PageFooterBand2 = new StiPageFooterBand();
            ((StiComponent)this.PageFooterBand2).ClientRectangle = new RectangleD(0, 23.1, 20.6, 3.8);
            ((StiBase)this.PageFooterBand2).Name = "PageFooterBand2";
            ((StiContainer)this.PageFooterBand2).Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            ((StiContainer)this.PageFooterBand2).Brush = new StiSolidBrush(Color.Transparent);
            ((StiComponent)this.PageFooterBand2).Guid = null;
            ((StiComponent)this.PageFooterBand2).Interaction = null;
            // The group header is the top of each certificate. Moving it, or making it taller than
            // 1, shifts the data band at y 4.8 and the footer at y 6 relative to it in the
            // designer.
            this.GroupHeaderBand2 = new StiGroupHeaderBand();
            ((StiComponent)this.GroupHeaderBand2).CanShrink = true;
            ((StiComponent)this.GroupHeaderBand2).ClientRectangle = new RectangleD(0, 3, 20.6, 1);
            ((StiBase)this.GroupHeaderBand2).Name = "GroupHeaderBand2";
            ((StiDynamicBand)this.GroupHeaderBand2).NewPageBefore = true;
            ((StiContainer)this.GroupHeaderBand2).Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            ((StiContainer)this.GroupHeaderBand2).Brush = new StiSolidBrush(Color.Transparent);
            // The header columns tile the band edge to edge. From 2, they step to 4.8, 7.8, 10.8,
            // 14, 17.4 and 20.6, using widths 2.8, 3, 3, 3.2, 3.4 and 3.2. Changing one width
            // means shifting every later x by the same amount.
            this.Text122 = new StiText();
            ((StiComponent)this.Text122).ClientRectangle = new RectangleD(4.8, 0.2, 3, 0.8);
            ((StiComponent)this.Text122).ComponentStyle = "Header3";
            ((StiComponent)this.Text122).Guid = "7171cb715afb4dadaa282831aaa7f751";
            // Header captions are centred both ways in 0.8 high cells. Their vertical centring
            // comes from VertAlignment, which the data cells do not set.
            this.Text122.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text122).Name = "Text122";
            ((StiSimpleText)this.Text122).GetValue += new StiGetValueEventHandler(this.Text122__GetValue);
            this.Text122.Type = StiSystemTextType.Expression;
            this.Text122.VertAlignment = StiVertAlignment.Center;
            // Full borders on every header cell mean adjacent cells share an edge drawn twice.
            // This is unlike the data cells, which draw only their right side.
            this.Text122.Border = new StiBorder(StiBorderSides.All, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text122.Brush = new StiSolidBrush(Color.White);
            // The 8-point header font is smaller than the 9-point figures, to fit captions inside
            // 0.8 high cells.
            this.Text122.Font = new Font("Arial", 8f, FontStyle.Bold);
            this.Text122.Indicator = null;
            ((StiComponent)this.Text122).Interaction = null;
            this.Text122.Margins = new StiMargins(0, 0, 0, 0);
            this.Text122.TextBrush = new StiSolidBrush(Color.Black);
            this.Text122.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // This is the first header column, 2 to 4.8. It lines up with footer cell Text181,
            // which has the same x and width.
            this.Text124 = new StiText();
            ((StiComponent)this.Text124).ClientRectangle = new RectangleD(2, 0.2, 2.8, 0.8);
            ((StiComponent)this.Text124).ComponentStyle = "Header3";
            ((StiComponent)this.Text124).Guid = "f9f82350f7ed46fdb29f8145d633268b";
            this.Text124.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text124).Name = "Text124";
            ((StiSimpleText)this.Text124).GetValue += new StiGetValueEventHandler(this.Text124__GetValue);
            this.Text124.Type = StiSystemTextType.Expression;
            this.Text124.VertAlignment = StiVertAlignment.Center;
            this.Text124.Border = new StiBorder(StiBorderSides.All, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text124.Brush = new StiSolidBrush(Color.White);
            this.Text124.Font = new Font("Arial", 8f, FontStyle.Bold);
            this.Text124.Indicator = null;
            ((StiComponent)this.Text124).Interaction = null;
            this.Text124.Margins = new StiMargins(0, 0, 0, 0);
            this.Text124.TextBrush = new StiSolidBrush(Color.Black);
            // Word wrap is on here, so a caption can take two lines of 8-point text within the 0.8
            // height. The Text122 header has it off and must fit on one line.
            this.Text124.TextOptions = new StiTextOptions(false, false, true, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text126 = new StiText();
            ((StiComponent)this.Text126).ClientRectangle = new RectangleD(14, 0.2, 3.4, 0.8);
            ((StiComponent)this.Text126).ComponentStyle = "Header3";
            ((StiComponent)this.Text126).Guid = "2b010a93867841c4b30657d805119b40";
            this.Text126.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text126).Name = "Text126";
            ((StiSimpleText)this.Text126).GetValue += new StiGetValueEventHandler(this.Text126__GetValue);
            this.Text126.Type = StiSystemTextType.Expression;
            this.Text126.VertAlignment = StiVertAlignment.Center;
            this.Text126.Border = new StiBorder(StiBorderSides.All, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text126.Brush = new StiSolidBrush(Color.White);
            this.Text126.Font = new Font("Arial", 8f, FontStyle.Bold);
            this.Text126.Indicator = null;
            ((StiComponent)this.Text126).Interaction = null;
            this.Text126.Margins = new StiMargins(0, 0, 0, 0);
            this.Text126.TextBrush = new StiSolidBrush(Color.Black);
            this.Text126.TextOptions = new StiTextOptions(false, false, true, 0f, HotkeyPrefix.None, StringTrimming.None);
            this.Text127 = new StiText();
            ((StiComponent)this.Text127).ClientRectangle = new RectangleD(10.8, 0.2, 3.2, 0.8);
            ((StiComponent)this.Text127).ComponentStyle = "Header3";
            ((StiComponent)this.Text127).Guid = "584e5f4645264ba29dc1f392b99baf25";
            this.Text127.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text127).Name = "Text127";
            ((StiSimpleText)this.Text127).GetValue += new StiGetValueEventHandler(this.Text127__GetValue);
            this.Text127.Type = StiSystemTextType.Expression;
            this.Text127.VertAlignment = StiVertAlignment.Center;
            this.Text127.Border = new StiBorder(StiBorderSides.All, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text127.Brush = new StiSolidBrush(Color.White);
            this.Text127.Font = new Font("Arial", 8f, FontStyle.Bold);
            this.Text127.Indicator = null;
            ((StiComponent)this.Text127).Interaction = null;
            this.Text127.Margins = new StiMargins(0, 0, 0, 0);
            this.Text127.TextBrush = new StiSolidBrush(Color.Black);
            this.Text127.TextOptions = new StiTextOptions(false, false, true, 0f, HotkeyPrefix.None, StringTrimming.None);
            // This header runs 7.8 to 10.8 and sits directly right of Text122, which ends at 7.8.
            this.Text130 = new StiText();
            ((StiComponent)this.Text130).ClientRectangle = new RectangleD(7.8, 0.2, 3, 0.8);
            ((StiComponent)this.Text130).ComponentStyle = "Header3";
            ((StiComponent)this.Text130).Guid = "77374af65c0e4aa4adaa46591dd87c53";
            this.Text130.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text130).Name = "Text130";
            ((StiSimpleText)this.Text130).GetValue += new StiGetValueEventHandler(this.Text130__GetValue);
            this.Text130.Type = StiSystemTextType.Expression;
            this.Text130.VertAlignment = StiVertAlignment.Center;
            this.Text130.Border = new StiBorder(StiBorderSides.All, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text130.Brush = new StiSolidBrush(Color.White);
            this.Text130.Font = new Font("Arial", 8f, FontStyle.Bold);
            this.Text130.Indicator = null;
            ((StiComponent)this.Text130).Interaction = null;
            this.Text130.Margins = new StiMargins(0, 0, 0, 0);
            this.Text130.TextBrush = new StiSolidBrush(Color.Black);
            this.Text130.TextOptions = new StiTextOptions(false, false, true, 0f, HotkeyPrefix.None, StringTrimming.None);
            // This is the last header column, 17.4 to 20.6, ending at the band's right edge.
            this.Text131 = new StiText();
            ((StiComponent)this.Text131).ClientRectangle = new RectangleD(17.4, 0.2, 3.2, 0.8);
            ((StiComponent)this.Text131).ComponentStyle = "Header3";
            ((StiComponent)this.Text131).Guid = "ff804930ab9e4c709227f54f8d7cc63e";
            this.Text131.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text131).Name = "Text131";
            ((StiSimpleText)this.Text131).GetValue += new StiGetValueEventHandler(this.Text131__GetValue);
            this.Text131.Type = StiSystemTextType.Expression;
            this.Text131.VertAlignment = StiVertAlignment.Center;
            this.Text131.Border = new StiBorder(StiBorderSides.All, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text131.Brush = new StiSolidBrush(Color.White);
            this.Text131.Font = new Font("Arial", 8f, FontStyle.Bold);
            this.Text131.Indicator = null;
            ((StiComponent)this.Text131).Interaction = null;
            this.Text131.Margins = new StiMargins(0, 0, 0, 0);
            this.Text131.TextBrush = new StiSolidBrush(Color.Black);
            this.Text131.TextOptions = new StiTextOptions(false, false, true, 0f, HotkeyPrefix.None, StringTrimming.None);
            ((StiComponent)this.GroupHeaderBand2).Guid = null;
            ((StiComponent)this.GroupHeaderBand2).Interaction = null;
            // The data band sits at 4.8 and is 0.4 high, and it can shrink. The footer's
            // aggregates are computed over the rows this band iterates.
            this.DataBand2 = new StiDataBand();
            ((StiComponent)this.DataBand2).CanShrink = true;
            ((StiComponent)this.DataBand2).ClientRectangle = new RectangleD(0, 4.8, 20.6, 0.4);
            // This must match the name of the data source registered in the report dictionary
            // exactly. If it doesn't, the band has no rows to iterate and every Totals cell sums
            // nothing.
            this.DataBand2.DataSourceName = "honInforme";
            ((StiComponent)this.DataBand2).Guid = "f3477e590165468687ed598675de0f2b";
            ((StiBase)this.DataBand2).Name = "DataBand2";
            // The band still prints when its detail has no rows, so the group keeps its layout
            // even when the taxpayer has nothing in the detail.
            this.DataBand2.PrintIfDetailEmpty = true;
            // An empty sort list keeps rows in the order the data source delivers them. Any month
            // ordering has to come from the source itself.
            this.DataBand2.Sort = new string[0];
            ((StiContainer)this.DataBand2).Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            ((StiContainer)this.DataBand2).Brush = new StiSolidBrush(Color.Transparent);
            // Business objects and master/detail are unused. The band iterates its data source on
            // its own.
            this.DataBand2.BusinessObjectGuid = null;
            this.DataBand2.DataRelationName = null;
            ((StiComponent)this.DataBand2).Interaction = null;
            this.DataBand2.MasterComponent = null;
            // The footer is 13 high and holds the summed columns. Together with the page header
            // (top at 0.4, 1.8 high), it has to fit above the page footer at 23.1, or a group
            // spills onto a second page.
            this.GroupFooterBand2 = new StiGroupFooterBand();
            ((StiComponent)this.GroupFooterBand2).ClientRectangle = new RectangleD(0, 6, 20.6, 13);
            ((StiBase)this.GroupFooterBand2).Name = "GroupFooterBand2";
            ((StiContainer)this.GroupFooterBand2).Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            ((StiContainer)this.GroupFooterBand2).Brush = new StiSolidBrush(Color.Transparent);
            // The footer label at 0 to 2 sits under the empty space left of the first header
            // column, which starts at 2. Its full border boxes it on all four sides.
            this.Text180 = new StiText();
            ((StiComponent)this.Text180).ClientRectangle = new RectangleD(0, 0, 2, 0.6);
            ((StiComponent)this.Text180).Guid = "1383ecf3d0ee45ea91556fcd762fa748";
            ((StiBase)this.Text180).Name = "Text180";
            ((StiSimpleText)this.Text180).GetValue += new StiGetValueEventHandler(this.Text180__GetValue);
            this.Text180.Type = StiSystemTextType.Expression;
            this.Text180.Border = new StiBorder(StiBorderSides.All, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text180.Brush = new StiSolidBrush(Color.Transparent);
            this.Text180.Font = new Font("Arial", 8f, FontStyle.Bold);
            this.Text180.Indicator = null;
            ((StiComponent)this.Text180).Interaction = null;
            this.Text180.Margins = new StiMargins(0, 0, 0, 0);
            this.Text180.TextBrush = new StiSolidBrush(Color.Black);
            this.Text180.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // This total lines up under header Text124, at 2 to 4.8.
            this.Text181 = new StiText();
            ((StiComponent)this.Text181).ClientRectangle = new RectangleD(2, 0, 2.8, 0.6);
            ((StiComponent)this.Text181).Guid = "c69e83072aa64cdfa1aa528e6842e0d8";
            this.Text181.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text181).Name = "Text181";
            // The aggregate is kept in its own field, separate from the text component. Its
            // GetValue handler reads the running sum from it, so the field has to be assigned
            // before rendering starts.
            this.Text181_Sum = new StiSumDecimalFunctionService(true);
            ((StiSimpleText)this.Text181).GetValue += new StiGetValueEventHandler(this.Text181__GetValue);
            // Totals type means the value is an aggregate over the group's data rows rather than a
            // per-row expression. It only makes sense in a footer that follows the data band.
            this.Text181.Type = StiSystemTextType.Totals;
            // Top, Right and Bottom are drawn. The left edge comes from Text180's full border at x
            // 2.
            this.Text181.Border = new StiBorder(StiBorderSides.Top | StiBorderSides.Right | StiBorderSides.Bottom, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text181.Brush = new StiSolidBrush(Color.Transparent);
            this.Text181.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text181.Indicator = null;
            ((StiComponent)this.Text181).Interaction = null;
            this.Text181.Margins = new StiMargins(0, 0, 0, 0);
            this.Text181.TextBrush = new StiSolidBrush(Color.Black);
            this.Text181.TextFormat = new StiCustomFormatService("N0");
            this.Text181.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // This total lines up under header Text122, at 4.8 to 7.8.
            this.Text182 = new StiText();
            ((StiComponent)this.Text182).ClientRectangle = new RectangleD(4.8, 0, 3, 0.6);
            ((StiComponent)this.Text182).Guid = "5e8852e629714ef0a4a784145d39e168";
            this.Text182.HorAlignment = StiTextHorAlignment.Center;
            ((StiBase)this.Text182).Name = "Text182";
            // This is a separate accumulator from Text181_Sum. Sharing one instance between two
            // columns would mix their sums.
            this.Text182_Sum = new StiSumDecimalFunctionService(true);
            ((StiSimpleText)this.Text182).GetValue += new StiGetValueEventHandler(this.Text182__GetValue);
            this.Text182.Type = StiSystemTextType.Totals;
            this.Text182.Border = new StiBorder(StiBorderSides.Top | StiBorderSides.Right | StiBorderSides.Bottom, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text182.Brush = new StiSolidBrush(Color.Transparent);
            this.Text182.Font = new Font("Arial", 9f, FontStyle.Bold);
            this.Text182.Indicator = null;
            ((StiComponent)this.Text182).Interaction = null;
            this.Text182.Margins = new StiMargins(0, 0, 0, 0);
            this.Text182.TextBrush = new StiSolidBrush(Color.Black);
            this.Text182.TextFormat = new StiCustomFormatService("N0");
            this.Text182.TextOptions = new StiTextOptions(false, false, false, 0f, HotkeyPrefix.None, StringTrimming.None);
            // The remaining components are set up after everything above has been created, so
            // later setup can refer to any of these fields.
            this.InitializeComponent4();
        }
    }
}
