using System;
using System.Drawing;
using System.Drawing.Text;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;

using Stimulsoft.Controls;
using Stimulsoft.Report.Viewer;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Engine;
using Stimulsoft.Report;
using Stimulsoft.Report.Export;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Components.TextFormats;
using Stimulsoft.Report.Design;
using Stimulsoft.Report.Events;
using Stimulsoft.Report.Components.Table;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Base.Json.Linq;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.Maps;
using Stimulsoft.Report.CrossTab;
using Stimulsoft.Base;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// This is one link in a chain of component setup methods. It assigns into Text235 and
        /// PageHeaderBand6 without constructing them, so it must run after the step that creates
        /// those two objects. Otherwise the first assignment throws a NullReferenceException.
        /// </summary>
        public void InitializeComponent7()
        {
            //
            // Text235
            //
            this.Text235.Indicator = null;
            this.Text235.Interaction = null;
            this.Text235.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            // This shade is reused for headings, borders and footer text throughout the report.
            // Change every use together to keep the look consistent.
            this.Text235.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            // The short date pattern "d" follows the current culture. A null value prints as a
            // single space.
            this.Text235.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("d", " ");
            this.Text235.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text236
            // 
            this.Text236 = new Stimulsoft.Report.Components.StiText();
            // Width 20.4 starting at 0.2 centres this bold line within the title area.
            this.Text236.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.2D, 3.2D, 20.4D, 0.4D);
            this.Text236.Guid = "de8acd5e7aea4e21846dfab1b9cbd15f";
            this.Text236.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text236.Name = "Text236";
            this.Text236.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text236__GetValue);
            this.Text236.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text236.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text236.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text236.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text236.Indicator = null;
            this.Text236.Interaction = null;
            this.Text236.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text236.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            // This line uses the same culture-based short date format as Text235.
            this.Text236.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("d", " ");
            this.Text236.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text237
            // 
            this.Text237 = new Stimulsoft.Report.Components.StiText();
            // The title block lines stack by y position: 0, 0.4, 0.8, 1.2 and 1.6. Text239 is 0.6
            // tall and overlaps Text241's row from 1.6 to 1.8, so they sit side by side only
            // because Text241 starts at x 0 with width 8.8 and Text239 also starts at 0. Changes
            // in height must keep them apart.
            this.Text237.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 0D, 7.4D, 0.4D);
            this.Text237.Guid = "d164dfa7bf9744b5b643ba3064ec75d2";
            this.Text237.Name = "Text237";
            this.Text237.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text237__GetValue);
            this.Text237.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text237.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text237.Font = new System.Drawing.Font("Arial", 8F);
            this.Text237.Indicator = null;
            this.Text237.Interaction = null;
            this.Text237.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text237.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text237.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text238
            // 
            this.Text238 = new Stimulsoft.Report.Components.StiText();
            this.Text238.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 0.4D, 12.2D, 0.4D);
            this.Text238.Guid = "d55862b9d7e64f8aad9f19882aa3eb53";
            this.Text238.Name = "Text238";
            this.Text238.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text238__GetValue);
            this.Text238.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text238.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text238.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text238.Font = new System.Drawing.Font("Arial", 8F);
            this.Text238.Indicator = null;
            this.Text238.Interaction = null;
            this.Text238.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text238.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text238.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text239
            // 
            this.Text239 = new Stimulsoft.Report.Components.StiText();
            this.Text239.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 1.2D, 11.8D, 0.6D);
            this.Text239.Guid = "00e3fd3697554323a9a513b9cdd4644c";
            this.Text239.Name = "Text239";
            this.Text239.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text239__GetValue);
            this.Text239.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text239.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text239.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text239.Font = new System.Drawing.Font("Arial", 8F);
            this.Text239.Indicator = null;
            this.Text239.Interaction = null;
            this.Text239.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text239.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text239.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text240
            // 
            this.Text240 = new Stimulsoft.Report.Components.StiText();
            this.Text240.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 0.8D, 8.8D, 0.4D);
            this.Text240.Guid = "1549d7cd191d4ed6b121fcba1a7caca2";
            this.Text240.Name = "Text240";
            this.Text240.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text240__GetValue);
            this.Text240.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text240.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text240.Font = new System.Drawing.Font("Arial", 8F);
            this.Text240.Indicator = null;
            this.Text240.Interaction = null;
            this.Text240.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text240.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text240.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text241
            // 
            this.Text241 = new Stimulsoft.Report.Components.StiText();
            this.Text241.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 1.6D, 8.8D, 0.4D);
            this.Text241.Guid = "6bc4b46c963a4330a7ff774a65937f77";
            this.Text241.Name = "Text241";
            this.Text241.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text241__GetValue);
            this.Text241.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text241.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text241.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text241.Font = new System.Drawing.Font("Arial", 8F);
            this.Text241.Indicator = null;
            this.Text241.Interaction = null;
            this.Text241.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text241.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text241.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // PageHeaderBand6
            // 
            this.PageHeaderBand6.Guid = null;
            this.PageHeaderBand6.Interaction = null;
            // 
            // PageFooterBand6
            // 
            this.PageFooterBand6 = new Stimulsoft.Report.Components.StiPageFooterBand();
            // The footer sits at y 20 with height 0.6, ending at 20.6. Page content bands must fit
            // above this.
            this.PageFooterBand6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 20D, 26.9D, 0.6D);
            this.PageFooterBand6.Name = "PageFooterBand6";
            this.PageFooterBand6.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.PageFooterBand6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // 
            // Text242
            // 
            this.Text242 = new Stimulsoft.Report.Components.StiText();
            // Text243 covers 0 to 1.8 and Text242 continues from 1.8 to 11.2, so the two read as
            // one bottom-aligned line.
            this.Text242.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.8D, 0D, 9.4D, 0.6D);
            this.Text242.Guid = "8766ab39fdf84475918df6c96cc6ebcd";
            this.Text242.Name = "Text242";
            this.Text242.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text242__GetValue);
            // The Totals type lets this cell use report aggregate functions in its expression.
            this.Text242.Type = Stimulsoft.Report.Components.StiSystemTextType.Totals;
            this.Text242.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Bottom;
            this.Text242.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text242.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text242.Font = new System.Drawing.Font("Arial", 11F);
            this.Text242.Indicator = null;
            this.Text242.Interaction = null;
            this.Text242.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text242.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            // The "f" format gives a full date with a short time. "D" on Text243 gives a long date
            // only.
            this.Text242.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("f", " ");
            this.Text242.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text243
            // 
            this.Text243 = new Stimulsoft.Report.Components.StiText();
            this.Text243.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 0D, 1.8D, 0.6D);
            this.Text243.Guid = "6f13b0fe6eac493fb69ab86541b68f61";
            this.Text243.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text243.Name = "Text243";
            this.Text243.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text243__GetValue);
            this.Text243.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text243.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Bottom;
            this.Text243.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text243.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text243.Font = new System.Drawing.Font("Arial", 11F);
            this.Text243.Indicator = null;
            this.Text243.Interaction = null;
            this.Text243.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text243.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text243.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("D", " ");
            this.Text243.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text244
            // 
            this.Text244 = new Stimulsoft.Report.Components.StiText();
            // This cell runs from 19.6 to 26.8, right-aligned, so its value ends at the page's
            // right edge.
            this.Text244.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.6D, 0D, 7.2D, 0.6D);
            this.Text244.Guid = "990bfbb15f134752baa6e76e7c4acc37";
            this.Text244.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text244.Name = "Text244";
            this.Text244.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text244__GetValue);
            this.Text244.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text244.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text244.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text244.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text244.Font = new System.Drawing.Font("Arial", 11F);
            this.Text244.Indicator = null;
            this.Text244.Interaction = null;
            this.Text244.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text244.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            // Amount format arguments: decimal separator ",", 0 decimal places, group separator
            // ".", groups of 3 digits, grouping on, no local settings, and " " shown for null. For
            // example, 1234567 prints as "1.234.567".
            this.Text244.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text244.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.PageFooterBand6.Guid = null;
            this.PageFooterBand6.Interaction = null;
            // 
            // GroupHeaderBand26
            // 
            this.GroupHeaderBand26 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            // Group header bands are stacked by y: 5, 6.2, 7.4, 10.2 and 11. The data band follows
            // at 11.8, then footers at 13, 13.8 and 14.6, giving headers, rows and footers in that
            // order.
            this.GroupHeaderBand26.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 5D, 26.9D, 0.4D);
            this.GroupHeaderBand26.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand26__GetValue);
            this.GroupHeaderBand26.Guid = "9a017898ac924f1188cc8dcebdc3a499";
            this.GroupHeaderBand26.Name = "GroupHeaderBand26";
            this.GroupHeaderBand26.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupHeaderBand26.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // 
            // Text289
            // 
            this.Text289 = new Stimulsoft.Report.Components.StiText();
            // The group value cell spans 0 to 3 and its label follows from 3 to 10.8 on the same
            // 0.4 row.
            this.Text289.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 0D, 3D, 0.4D);
            this.Text289.Guid = "f81a55aebb6c46da9057ec159bbc257f";
            this.Text289.Name = "Text289";
            this.Text289.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text289__GetValue);
            this.Text289.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text289.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text289.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text289.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text289.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text289.Indicator = null;
            this.Text289.Interaction = null;
            this.Text289.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            // Group heading text uses this darker shade, distinct from the column heading colour.
            this.Text289.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(183)), ((System.Byte)(117)), ((System.Byte)(64))));
            this.Text289.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text290
            // 
            this.Text290 = new Stimulsoft.Report.Components.StiText();
            this.Text290.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3D, 0D, 7.8D, 0.4D);
            this.Text290.Guid = "34ac0e18df34464dbc9d815a9801985d";
            this.Text290.Name = "Text290";
            this.Text290.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text290__GetValue);
            this.Text290.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text290.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text290.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text290.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text290.Indicator = null;
            this.Text290.Interaction = null;
            this.Text290.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text290.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(183)), ((System.Byte)(117)), ((System.Byte)(64))));
            this.Text290.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand26.Interaction = null;
            // 
            // GroupHeaderBand22
            // 
            this.GroupHeaderBand22 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            // CanShrink lets the band collapse when its contents need less than the designed 0.4
            // height.
            this.GroupHeaderBand22.CanShrink = true;
            this.GroupHeaderBand22.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 6.2D, 26.9D, 0.4D);
            this.GroupHeaderBand22.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand22__GetValue);
            // KeepGroupTogether tries to keep the whole group on one page. Large groups can
            // therefore push to a new page instead of splitting.
            this.GroupHeaderBand22.KeepGroupTogether = true;
            this.GroupHeaderBand22.Name = "GroupHeaderBand22";
            this.GroupHeaderBand22.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupHeaderBand22.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // 
            // Text245
            // 
            this.Text245 = new Stimulsoft.Report.Components.StiText();
            // Text245 spans 0 to 1, then Text246 runs from 1.6 with width 2.2, and Text247 runs
            // from 3.8 with width 12.8, ending at 16.6.
            this.Text245.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 0D, 1D, 0.4D);
            this.Text245.Guid = "98793d23a3c644dba64ee5d8b5dad787";
            this.Text245.Name = "Text245";
            this.Text245.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text245__GetValue);
            this.Text245.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text245.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text245.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text245.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text245.Indicator = null;
            this.Text245.Interaction = null;
            this.Text245.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text245.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(183)), ((System.Byte)(117)), ((System.Byte)(64))));
            this.Text245.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text246
            // 
            this.Text246 = new Stimulsoft.Report.Components.StiText();
            this.Text246.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.6D, 0D, 2.2D, 0.4D);
            this.Text246.Guid = "28ae79439895472c9ca0b5c9e7303935";
            this.Text246.Name = "Text246";
            this.Text246.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text246__GetValue);
            this.Text246.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text246.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text246.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text246.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text246.Indicator = null;
            this.Text246.Interaction = null;
            this.Text246.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text246.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(183)), ((System.Byte)(117)), ((System.Byte)(64))));
            // This uses the same integer format with "." thousands grouping as the other amount
            // cells, so 45000 prints as "45.000".
            this.Text246.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text246.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text247
            // 
            this.Text247 = new Stimulsoft.Report.Components.StiText();
            this.Text247.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.8D, 0D, 12.8D, 0.4D);
            this.Text247.Guid = "cab3ad1c15a94f66b7eaf34721da7e5c";
            this.Text247.Name = "Text247";
            this.Text247.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text247__GetValue);
            this.Text247.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text247.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text247.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text247.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text247.Indicator = null;
            this.Text247.Interaction = null;
            this.Text247.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text247.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(183)), ((System.Byte)(117)), ((System.Byte)(64))));
            this.Text247.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand22.Guid = null;
            this.GroupHeaderBand22.Interaction = null;
            // 
            // GroupHeaderBand23
            // 
            this.GroupHeaderBand23 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            this.GroupHeaderBand23.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 7.4D, 26.9D, 0.4D);
            this.GroupHeaderBand23.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand23__GetValue);
            this.GroupHeaderBand23.Name = "GroupHeaderBand23";
            this.GroupHeaderBand23.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupHeaderBand23.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // 
            // Text248
            // 
            this.Text248 = new Stimulsoft.Report.Components.StiText();
            // This band repeats the 0 to 1.4, 1.6 to 3.8 and 3.8 onward column pattern of
            // GroupHeaderBand22.
            this.Text248.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 0D, 1.4D, 0.4D);
            this.Text248.Guid = "7ff9ee6f3dd34bf1881363f56ecd1edf";
            this.Text248.Name = "Text248";
            this.Text248.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text248__GetValue);
            this.Text248.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text248.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text248.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text248.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text248.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text248.Indicator = null;
            this.Text248.Interaction = null;
            this.Text248.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text248.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(183)), ((System.Byte)(117)), ((System.Byte)(64))));
            this.Text248.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text249
            // 
            this.Text249 = new Stimulsoft.Report.Components.StiText();
            this.Text249.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.6D, 0D, 2.2D, 0.4D);
            this.Text249.Name = "Text249";
            this.Text249.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text249__GetValue);
            this.Text249.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text249.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text249.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text249.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text249.Guid = null;
            this.Text249.Indicator = null;
            this.Text249.Interaction = null;
            this.Text249.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text249.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(183)), ((System.Byte)(117)), ((System.Byte)(64))));
            this.Text249.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text250
            // 
            this.Text250 = new Stimulsoft.Report.Components.StiText();
            this.Text250.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(3.8D, 0D, 8.4D, 0.4D);
            this.Text250.Name = "Text250";
            this.Text250.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text250__GetValue);
            this.Text250.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text250.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text250.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text250.Guid = null;
            this.Text250.Indicator = null;
            this.Text250.Interaction = null;
            this.Text250.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text250.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(183)), ((System.Byte)(117)), ((System.Byte)(64))));
            this.Text250.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand23.Guid = null;
            this.GroupHeaderBand23.Interaction = null;
            // This handler fires once per group produced by GroupHeaderBand23, after the header is
            // rendered. Changing the band's group condition changes how often it runs.
            this.GroupHeaderBand23.AfterPrint += new System.EventHandler(this.GroupHeaderBand23_AfterPrint);
            // 
            // HeaderBand5
            // 
            this.HeaderBand5 = new Stimulsoft.Report.Components.StiHeaderBand();
            this.HeaderBand5.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 8.6D, 26.9D, 0.8D);
            this.HeaderBand5.Name = "HeaderBand5";
            // PrintIfEmpty keeps the column header row visible even when the data band has no
            // rows. A customer with no documents still shows the headings.
            this.HeaderBand5.PrintIfEmpty = true;
            this.HeaderBand5.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.HeaderBand5.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // 
            // Text251
            // 
            this.Text251 = new Stimulsoft.Report.Components.StiText();
            // Header cells share y 0.09 and height 0.6 inside the 0.8 band, which leaves 0.09
            // above and 0.11 below.
            this.Text251.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(2D, 0.09D, 2D, 0.6D);
            this.Text251.Guid = "a8714237fff441aa90c5bb2bde834fc5";
            this.Text251.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text251.Name = "Text251";
            this.Text251.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text251__GetValue);
            this.Text251.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text251.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            // The border is drawn on all sides, together with a filled background, so the heading
            // row reads as a boxed grid. The data cells below have no borders.
            this.Text251.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text251.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text251.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text251.Indicator = null;
            this.Text251.Interaction = null;
            this.Text251.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text251.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text251.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text252
            // 
            this.Text252 = new Stimulsoft.Report.Components.StiText();
            // Header cell x positions and widths mirror the DataBand4 cells so that columns line
            // up. For example, this cell at 0 with width 1.4 sits over Text264. Moving one without
            // the other misaligns the column.
            this.Text252.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 0.09D, 1.4D, 0.6D);
            this.Text252.Guid = "5c848dd095aa40ba9ad72e6a2d45b66c";
            this.Text252.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text252.Name = "Text252";
            this.Text252.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text252__GetValue);
            this.Text252.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text252.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text252.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text252.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text252.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text252.Indicator = null;
            this.Text252.Interaction = null;
            this.Text252.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text252.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text252.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text253
            // 
            this.Text253 = new Stimulsoft.Report.Components.StiText();
            // This cell at x 1.4 with width 0.6 heads Text266, which has the same position and
            // width in the data band.
            this.Text253.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4D, 0.09D, 0.6D, 0.6D);
            this.Text253.Guid = "d568dd28ca7c4ccba98e567ca4701e6e";
            this.Text253.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text253.Name = "Text253";
            this.Text253.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text253__GetValue);
            this.Text253.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text253.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text253.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text253.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text253.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text253.Indicator = null;
            this.Text253.Interaction = null;
            this.Text253.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text253.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text253.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text254
            // 
            this.Text254 = new Stimulsoft.Report.Components.StiText();
            // This cell at 17.2 with width 2 heads Text268. The footer total Text278 uses the same
            // slot.
            this.Text254.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2D, 0.09D, 2D, 0.6D);
            this.Text254.Guid = "9c1afee74755414db1fba7b1e62d0b98";
            this.Text254.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text254.Name = "Text254";
            this.Text254.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text254__GetValue);
            this.Text254.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text254.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text254.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text254.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text254.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text254.Indicator = null;
            this.Text254.Interaction = null;
            this.Text254.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text254.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text254.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text255
            // 
            this.Text255 = new Stimulsoft.Report.Components.StiText();
            // This cell at 4.8 with width 6.2 heads Text267, which is narrower at 5 with width 6.
            // Its text therefore starts 0.2 to the right of the heading's left edge.
            this.Text255.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.8D, 0.09D, 6.2D, 0.6D);
            this.Text255.Guid = "0695d484c60a4bee92e73991d728a969";
            this.Text255.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text255.Name = "Text255";
            this.Text255.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text255__GetValue);
            this.Text255.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text255.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text255.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text255.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text255.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text255.Indicator = null;
            this.Text255.Interaction = null;
            this.Text255.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text255.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text255.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text256
            // 
            this.Text256 = new Stimulsoft.Report.Components.StiText();
            // This cell at 19.2 with width 2 heads Text269 and footer Text279.
            this.Text256.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.2D, 0.09D, 2D, 0.6D);
            this.Text256.Guid = "91ed504dd7b34800a88b9544b5405fae";
            this.Text256.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text256.Name = "Text256";
            this.Text256.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text256__GetValue);
            this.Text256.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text256.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text256.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text256.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text256.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text256.Indicator = null;
            this.Text256.Interaction = null;
            this.Text256.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text256.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text256.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text257
            // 
            this.Text257 = new Stimulsoft.Report.Components.StiText();
            // This cell at 4 with width 0.8 sits over Text273, which is at 4.2 with width 0.8, so
            // the two are offset by 0.2.
            this.Text257.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4D, 0.09D, 0.8D, 0.6D);
            this.Text257.Guid = "193e8c2087c24c2e9ecafac1ffe331ea";
            this.Text257.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text257.Name = "Text257";
            this.Text257.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text257__GetValue);
            this.Text257.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text257.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text257.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text257.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text257.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text257.Indicator = null;
            this.Text257.Interaction = null;
            this.Text257.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text257.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text257.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text258
            // 
            this.Text258 = new Stimulsoft.Report.Components.StiText();
            // This cell at 25.4 with width 1.4 ends at 26.8, inside the band width of 26.9, and
            // heads Text272.
            this.Text258.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(25.4D, 0.09D, 1.4D, 0.6D);
            this.Text258.Guid = "3e99a32d079f43be852700ba1ab23da8";
            this.Text258.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text258.Name = "Text258";
            this.Text258.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text258__GetValue);
            this.Text258.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text258.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text258.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text258.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text258.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text258.Indicator = null;
            this.Text258.Interaction = null;
            this.Text258.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text258.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text258.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text259
            // 
            this.Text259 = new Stimulsoft.Report.Components.StiText();
            // This cell at 23.8 with width 1.6 heads Text271.
            this.Text259.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.8D, 0.09D, 1.6D, 0.6D);
            this.Text259.Guid = "59749c45675e498d805639adbea91aeb";
            this.Text259.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text259.Name = "Text259";
            this.Text259.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text259__GetValue);
            this.Text259.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text259.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text259.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text259.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text259.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text259.Indicator = null;
            this.Text259.Interaction = null;
            this.Text259.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text259.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text259.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text260
            // 
            this.Text260 = new Stimulsoft.Report.Components.StiText();
            // This cell at 23.2 with width 0.6 heads Text270.
            this.Text260.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.2D, 0.09D, 0.6D, 0.6D);
            this.Text260.Guid = "c637b8592c644327baf2194257232ffc";
            this.Text260.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text260.Name = "Text260";
            this.Text260.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text260__GetValue);
            this.Text260.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text260.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text260.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text260.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text260.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text260.Indicator = null;
            this.Text260.Interaction = null;
            this.Text260.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text260.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text260.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text261
            // 
            this.Text261 = new Stimulsoft.Report.Components.StiText();
            // This cell at 21.2 with width 2 heads Text274.
            this.Text261.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.2D, 0.09D, 2D, 0.6D);
            this.Text261.Guid = "97e0d35b01b34446a19676dbf25dda10";
            this.Text261.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text261.Name = "Text261";
            this.Text261.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text261__GetValue);
            this.Text261.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text261.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text261.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text261.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text261.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text261.Indicator = null;
            this.Text261.Interaction = null;
            this.Text261.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text261.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text261.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text262
            // 
            this.Text262 = new Stimulsoft.Report.Components.StiText();
            // This cell at 12.4 with width 4.8 heads Text275.
            this.Text262.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.4D, 0.09D, 4.8D, 0.6D);
            this.Text262.Guid = "723a0d8dfbde444d89f4aedcf760113d";
            this.Text262.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text262.Name = "Text262";
            this.Text262.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text262__GetValue);
            this.Text262.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text262.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text262.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text262.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text262.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text262.Indicator = null;
            this.Text262.Interaction = null;
            this.Text262.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text262.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text262.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text263
            // 
            this.Text263 = new Stimulsoft.Report.Components.StiText();
            // This cell at 11 with width 1.4 heads Text276.
            this.Text263.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11D, 0.09D, 1.4D, 0.6D);
            this.Text263.Guid = "c9db06dd91ec42138c2d18f36734888b";
            this.Text263.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text263.Name = "Text263";
            this.Text263.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text263__GetValue);
            this.Text263.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text263.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text263.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text263.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
            this.Text263.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text263.Indicator = null;
            this.Text263.Interaction = null;
            this.Text263.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text263.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
            this.Text263.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.HeaderBand5.Guid = null;
            this.HeaderBand5.Interaction = null;
            // 
            // GroupHeaderBand24
            // 
            this.GroupHeaderBand24 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            // CanGrow is off, so even if components are added to this band it keeps its designed
            // zero height.
            this.GroupHeaderBand24.CanGrow = false;
            this.GroupHeaderBand24.CanShrink = true;
            // The band has zero height and can neither grow nor shrink beyond that. It groups rows
            // through its GetValue condition but prints no visible content of its own.
            this.GroupHeaderBand24.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 10.2D, 26.9D, 0D);
            this.GroupHeaderBand24.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand24__GetValue);
            this.GroupHeaderBand24.KeepGroupHeaderTogether = false;
            this.GroupHeaderBand24.Name = "GroupHeaderBand24";
            this.GroupHeaderBand24.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupHeaderBand24.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupHeaderBand24.Guid = null;
            this.GroupHeaderBand24.Interaction = null;
            // 
            // GroupHeaderBand25
            // 
            this.GroupHeaderBand25 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            this.GroupHeaderBand25.CanShrink = true;
            // This band is also zero height. It exists for its group condition and for the
            // AfterPrint handler attached below, not for visible output.
            this.GroupHeaderBand25.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 11D, 26.9D, 0D);
            this.GroupHeaderBand25.GetValue += new Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand25__GetValue);
            this.GroupHeaderBand25.KeepGroupHeaderTogether = false;
            this.GroupHeaderBand25.Name = "GroupHeaderBand25";
            this.GroupHeaderBand25.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupHeaderBand25.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupHeaderBand25.Guid = null;
            this.GroupHeaderBand25.Interaction = null;
            // The AfterPrint handler runs each time this group header has been output. Any
            // per-group state it touches is therefore updated once per group, before that group's
            // rows print.
            this.GroupHeaderBand25.AfterPrint += new System.EventHandler(this.GroupHeaderBand25_AfterPrint);
            // 
            // DataBand4
            // 
            this.DataBand4 = new Stimulsoft.Report.Components.StiDataBand();
            // CanShrink lets a row collapse below 0.4 when its cells need less room.
            this.DataBand4.CanShrink = true;
            this.DataBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 11.8D, 26.9D, 0.4D);
            // This name must match a data source registered in the report dictionary. The column
            // headers and the per-row cells below are laid out for the columns of this source.
            this.DataBand4.DataSourceName = "sp_conAnalisisCtaCte";
            // FilterOn is off, so every row of the data source reaches the band, and only the
            // groups split them up.
            this.DataBand4.FilterOn = false;
            this.DataBand4.Name = "DataBand4";
            // The sort array is read in pairs of direction then column. Within each group, rows
            // are ordered ascending by tipo_docto and then by num_docto. Adding a key means adding
            // both a direction and a column name, or the pairs shift out of step.
            this.DataBand4.Sort = new string[] {
        "ASC",
        "tipo_docto",
        "ASC",
        "num_docto"};
            this.DataBand4.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.DataBand4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.DataBand4.BusinessObjectGuid = null;
            // 
            // Text264
            // 
            this.Text264 = new Stimulsoft.Report.Components.StiText();
            this.Text264.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 0D, 1.4D, 0.4D);
            this.Text264.Name = "Text264";
            this.Text264.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text264__GetValue);
            this.Text264.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text264.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text264.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text264.Font = new System.Drawing.Font("Arial", 7F);
            this.Text264.Guid = null;
            this.Text264.Indicator = null;
            this.Text264.Interaction = null;
            this.Text264.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text264.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // The day/month/four-digit-year pattern is fixed, so it does not follow the machine's
            // culture settings.
            this.Text264.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            this.Text264.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text265
            // 
            this.Text265 = new Stimulsoft.Report.Components.StiText();
            this.Text265.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.8D, 0D, 2D, 0.4D);
            this.Text265.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text265.Name = "Text265";
            // The GetTag handler supplies a per-row tag to this cell, which a drill-down action
            // can read.
            this.Text265.GetTag += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text265__GetTag);
            this.Text265.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text265__GetValue);
            this.Text265.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text265.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text265.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text265.Font = new System.Drawing.Font("Arial", 7F);
            this.Text265.Guid = null;
            this.Text265.Indicator = null;
            // The interaction object carries drill-down settings for this cell. DrillDownPageGuid
            // is null, so no target page is fixed here.
            this.Text265_Interaction = new Stimulsoft.Report.Components.StiInteraction();
            this.Text265_Interaction.DrillDownEnabled = true;
            this.Text265_Interaction.DrillDownPageGuid = null;
            this.Text265.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text265.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text265.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text266
            // 
            this.Text266 = new Stimulsoft.Report.Components.StiText();
            this.Text266.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.4D, 0D, 0.6D, 0.4D);
            this.Text266.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text266.Name = "Text266";
            this.Text266.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text266__GetValue);
            this.Text266.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text266.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text266.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text266.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text266.Font = new System.Drawing.Font("Arial", 7F);
            this.Text266.Guid = null;
            this.Text266.Indicator = null;
            this.Text266.Interaction = null;
            this.Text266.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text266.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text266.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text267
            // 
            this.Text267 = new Stimulsoft.Report.Components.StiText();
            this.Text267.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(5D, 0D, 6D, 0.4D);
            this.Text267.Name = "Text267";
            this.Text267.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text267__GetValue);
            this.Text267.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text267.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text267.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text267.Font = new System.Drawing.Font("Arial", 7F);
            this.Text267.Guid = null;
            this.Text267.Indicator = null;
            this.Text267.Interaction = null;
            this.Text267.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text267.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text267.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text268
            // 
            this.Text268 = new Stimulsoft.Report.Components.StiText();
            this.Text268.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2D, 0D, 2D, 0.4D);
            this.Text268.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text268.Name = "Text268";
            this.Text268.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text268__GetValue);
            this.Text268.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text268.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text268.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text268.Font = new System.Drawing.Font("Arial", 7F);
            this.Text268.Guid = null;
            this.Text268.Indicator = null;
            this.Text268.Interaction = null;
            this.Text268.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text268.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // This amount column uses ".", grouping every 3 digits, with no decimals. Keep it
            // identical to Text278 in the footer so that row values and subtotals read alike.
            this.Text268.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text268.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text269
            // 
            this.Text269 = new Stimulsoft.Report.Components.StiText();
            this.Text269.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.2D, 0D, 2D, 0.4D);
            this.Text269.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text269.Name = "Text269";
            this.Text269.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text269__GetValue);
            this.Text269.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text269.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text269.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text269.Font = new System.Drawing.Font("Arial", 7F);
            this.Text269.Guid = null;
            this.Text269.Indicator = null;
            this.Text269.Interaction = null;
            this.Text269.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text269.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // Same format as Text268. It must stay in step with Text279, which prints the matching
            // subtotal below this column.
            this.Text269.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text269.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text270
            // 
            this.Text270 = new Stimulsoft.Report.Components.StiText();
            this.Text270.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.2D, 0D, 0.6D, 0.4D);
            this.Text270.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text270.Name = "Text270";
            // GetTag, GetValue and GetToolTip are each evaluated per row, so the tag and the
            // tooltip follow the current record.
            this.Text270.GetTag += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text270__GetTag);
            this.Text270.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text270__GetValue);
            this.Text270.GetToolTip += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text270__GetToolTip);
            // DataColumn type means the text comes straight from a data field through GetValue,
            // not from a composed expression.
            this.Text270.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text270.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text270.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text270.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text270.Font = new System.Drawing.Font("Arial", 7F);
            this.Text270.Guid = null;
            this.Text270.Indicator = null;
            // Drill-down is enabled with no target page GUID set on the interaction object.
            this.Text270_Interaction = new Stimulsoft.Report.Components.StiInteraction();
            this.Text270_Interaction.DrillDownEnabled = true;
            this.Text270_Interaction.DrillDownPageGuid = null;
            this.Text270.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text270.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text270.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text271
            // 
            this.Text271 = new Stimulsoft.Report.Components.StiText();
            this.Text271.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.8D, 0D, 1.6D, 0.4D);
            this.Text271.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text271.Name = "Text271";
            // Like Text270, this cell computes its tag and its tooltip per row.
            this.Text271.GetTag += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text271__GetTag);
            this.Text271.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text271__GetValue);
            this.Text271.GetToolTip += new Stimulsoft.Report.Events.StiValueEventHandler(this.Text271__GetToolTip);
            this.Text271.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text271.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text271.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text271.Font = new System.Drawing.Font("Arial", 7F);
            this.Text271.Guid = null;
            this.Text271.Indicator = null;
            // The drill-down settings here mirror those of Text270.
            this.Text271_Interaction = new Stimulsoft.Report.Components.StiInteraction();
            this.Text271_Interaction.DrillDownEnabled = true;
            this.Text271_Interaction.DrillDownPageGuid = null;
            this.Text271.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text271.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text271.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text272
            // 
            this.Text272 = new Stimulsoft.Report.Components.StiText();
            this.Text272.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(25.4D, 0D, 1.4D, 0.4D);
            // The Conditions handler runs before each print of this cell. It can change the cell's
            // appearance per row based on the row's data.
            this.Text272.BeforePrint += new System.EventHandler(this.Text272_Conditions);
            this.Text272.Name = "Text272";
            this.Text272.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text272__GetValue);
            this.Text272.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text272.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text272.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text272.Font = new System.Drawing.Font("Arial", 7F);
            this.Text272.Guid = null;
            this.Text272.Indicator = null;
            this.Text272.Interaction = null;
            this.Text272.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text272.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // This date uses the same fixed day/month/year pattern as Text264. A null value prints
            // as a single space.
            this.Text272.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("dd/MM/yyyy", " ");
            this.Text272.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text273
            // 
            this.Text273 = new Stimulsoft.Report.Components.StiText();
            this.Text273.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.2D, 0D, 0.8D, 0.4D);
            this.Text273.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text273.Name = "Text273";
            this.Text273.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text273__GetValue);
            this.Text273.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text273.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text273.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text273.Font = new System.Drawing.Font("Arial", 7F);
            this.Text273.Guid = null;
            this.Text273.Indicator = null;
            this.Text273.Interaction = null;
            this.Text273.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text273.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text273.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text274
            // 
            this.Text274 = new Stimulsoft.Report.Components.StiText();
            this.Text274.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(21.2D, 0D, 2D, 0.4D);
            this.Text274.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text274.Name = "Text274";
            this.Text274.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text274__GetValue);
            this.Text274.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text274.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text274.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text274.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text274.Font = new System.Drawing.Font("Arial", 7F);
            this.Text274.Guid = null;
            this.Text274.Indicator = null;
            this.Text274.Interaction = null;
            this.Text274.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text274.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // Same integer format with "." grouping as the other amount columns. An amount of
            // 980500 shows as "980.500".
            this.Text274.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text274.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // The AfterPrint handler runs after each row's value in this cell is rendered. Any
            // value it accumulates is per printed row, and it follows the row order set by the
            // sort above.
            this.Text274.AfterPrint += new System.EventHandler(this.Text274_AfterPrint);
            // 
            // Text275
            // 
            this.Text275 = new Stimulsoft.Report.Components.StiText();
            this.Text275.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.4D, 0D, 4.8D, 0.4D);
            this.Text275.Guid = "5f140e6a26604959ae624c6522ba1c70";
            this.Text275.Name = "Text275";
            this.Text275.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text275__GetValue);
            // This cell is bound to a data column. Its width of 4.8 at x 12.4 matches header cell
            // Text262.
            this.Text275.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text275.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text275.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text275.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text275.Font = new System.Drawing.Font("Arial", 7F);
            this.Text275.Indicator = null;
            this.Text275.Interaction = null;
            this.Text275.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text275.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // This column uses the shared amount format with "." grouping and no decimal places.
            this.Text275.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text275.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text276
            // 
            this.Text276 = new Stimulsoft.Report.Components.StiText();
            this.Text276.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(11D, 0D, 1.4D, 0.4D);
            this.Text276.Guid = "3b8888fc5fc54b338edf0057a3ab01e9";
            this.Text276.Name = "Text276";
            this.Text276.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text276__GetValue);
            // This cell is bound to a data column and sits under header cell Text263 at x 11 with
            // width 1.4.
            this.Text276.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text276.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text276.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text276.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text276.Font = new System.Drawing.Font("Arial", 7F);
            this.Text276.Indicator = null;
            this.Text276.Interaction = null;
            this.Text276.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text276.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // This column also uses the shared amount format, so its values line up visually with
            // the other numeric columns.
            this.Text276.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text276.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.DataBand4.DataRelationName = null;
            this.DataBand4.Guid = null;
            this.DataBand4.Interaction = null;
            this.DataBand4.MasterComponent = null;
            // 
            // GroupFooterBand21
            // 
            this.GroupFooterBand21 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            this.GroupFooterBand21.CanGrow = false;
            this.GroupFooterBand21.CanShrink = true;
            // A height of 0 combined with CanShrink means this footer takes no vertical space on
            // the page.
            this.GroupFooterBand21.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 13D, 26.9D, 0D);
            this.GroupFooterBand21.KeepGroupFooterTogether = false;
            this.GroupFooterBand21.Name = "GroupFooterBand21";
            this.GroupFooterBand21.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupFooterBand21.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupFooterBand21.Guid = null;
            this.GroupFooterBand21.Interaction = null;
            // The footer is zero height with CanGrow off, so it renders nothing visible. It is
            // kept for the AfterPrint event that fires at the end of each group.
            this.GroupFooterBand21.AfterPrint += new System.EventHandler(this.GroupFooterBand21_AfterPrint);
            // 
            // GroupFooterBand22
            // 
            this.GroupFooterBand22 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            this.GroupFooterBand22.CanGrow = false;
            this.GroupFooterBand22.CanShrink = true;
            // This is a zero-height footer that closes a group level without adding space. It
            // pairs with one of the zero-height group headers above.
            this.GroupFooterBand22.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 13.8D, 26.9D, 0D);
            this.GroupFooterBand22.KeepGroupFooterTogether = false;
            this.GroupFooterBand22.Name = "GroupFooterBand22";
            this.GroupFooterBand22.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupFooterBand22.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupFooterBand22.Guid = null;
            this.GroupFooterBand22.Interaction = null;
            // 
            // GroupFooterBand23
            // 
            this.GroupFooterBand23 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            // This footer has a real height of 0.6, unlike the zero-height footers above, so it is
            // the one that shows the subtotal line.
            this.GroupFooterBand23.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 14.6D, 26.9D, 0.6D);
            this.GroupFooterBand23.Name = "GroupFooterBand23";
            this.GroupFooterBand23.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupFooterBand23.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // 
            // Text277
            // 
            this.Text277 = new Stimulsoft.Report.Components.StiText();
            // Width 26.8 spans the band. The top border draws a rule across the page above the
            // subtotals.
            this.Text277.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D, 0D, 26.8D, 0.4D);
            this.Text277.Guid = "b4cfaf27f5f44743bb752be163de8a1f";
            this.Text277.Name = "Text277";
            this.Text277.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text277__GetValue);
            this.Text277.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text277.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text277.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.Top, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text277.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text277.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text277.Indicator = null;
            this.Text277.Interaction = null;
            this.Text277.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text277.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // The footer total uses the same format as the row amounts, so 2500000 prints as
            // "2.500.000".
            this.Text277.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text277.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text278
            // 
            this.Text278 = new Stimulsoft.Report.Components.StiText();
            // Text278 and Text279 lie on top of Text277. They are placed in the same x slots as
            // the amount columns so that each subtotal falls under its own column.
            this.Text278.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2D, 0D, 2D, 0.4D);
            this.Text278.Guid = "f03a67479b4c4d2abb728ebabff118bc";
            this.Text278.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text278.Name = "Text278";
            this.Text278.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text278__GetValue);
            // The None type means the value comes only from GetValue, with no expression or
            // data-column handling.
            this.Text278.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text278.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text278.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text278.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text278.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text278.Indicator = null;
            this.Text278.Interaction = null;
            this.Text278.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
            this.Text278.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // This total sits at x 17.2 with width 2, matching Text268 in the data band, so it
            // prints directly under that column.
            this.Text278.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text278.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, (System.Single)0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text279
            // 
            this.Text279 = new Stimulsoft.Report.Components.StiText();
            this.Text279.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(19.2D, 0D, 2D, 0.4D);
            this.Text279.Guid = "78fd9f8ac4bc4ce3ae63935600b13625";
            this.Text279.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text279.Name = "Text279";
            this.Text279.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text279__GetValue);
            this.Text279.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            // This call must stay last. Text279 has only part of its properties set at this point,
            // and the remaining component setup continues in InitializeComponent8.
            this.InitializeComponent8();
        }
    }
}
