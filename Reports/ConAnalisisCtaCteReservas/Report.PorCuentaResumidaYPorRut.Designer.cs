namespace Reports {
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Events;
    using System;
    using System.CodeDom.Compiler;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    
    
    public partial class Report : StiReport {

        /// <summary>
        /// One step in a chain of setup methods. It finishes Text110, builds the heading cells, the
        /// detail band, the group footers, the report summary and the PorRut page with its header,
        /// footer and group headers, and then calls InitializeComponent6 as its last statement. The
        /// steps must run in this order because later steps set properties on objects created here,
        /// and this step sets properties on objects created before it.
        /// </summary>
        public void InitializeComponent5() {
            // Text110 is not created in this method. It must already exist when this runs, or
            // these assignments throw a NullReferenceException.
            this.Text110.Indicator = null;
            this.Text110.Interaction = null;
            this.Text110.Margins = new StiMargins(0, 0, 0, 0);
            // The ARGB triplet 193,152,89 is repeated literally for the border and text color of
            // headings, titles and footer texts. A color change has to be made at every
            // occurrence.
            this.Text110.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            // With all three flags off and an angle of 0, text stays on one line, unrotated, and
            // without ellipsis trimming. Text longer than its cell does not wrap onto a new line.
            this.Text110.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text115 = new StiText();
            // This heading cell starts at 20.8 and is 2 wide, which matches the third numeric
            // column used by Text62, Text131 and Text69.
            this.Text115.ClientRectangle = new RectangleD(20.8, 0.09, 2, 0.6);
            this.Text115.Guid = "97e0d35b01b34446a19676dbf25dda10";
            this.Text115.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text115.Name = "Text115";
            this.Text115.GetValue += this.Text115__GetValue;
            this.Text115.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text115.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            // The StiBorder arguments are: sides, color, width 1, solid style, and shadow off.
            // While the shadow flag is false, the shadow size 4 and the black shadow brush have no
            // visible effect.
            this.Text115.Border = new StiBorder(StiBorderSides.All, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            // The light fill 242,234,221 marks heading cells. Data and total cells use a
            // transparent brush instead.
            this.Text115.Brush = new StiSolidBrush(Color.FromArgb(255, 242, 234, 221));
            this.Text115.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text115.Indicator = null;
            this.Text115.Interaction = null;
            this.Text115.Margins = new StiMargins(0, 0, 0, 0);
            this.Text115.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text115.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text116 = new StiText();
            // The heading cells sit edge to edge: Text116 covers 0 to 11, Text51 covers 11 to 12.4
            // (11 + 1.4), and Text50 covers 12.4 to 16.8 (12.4 + 4.4). Widening one of them means
            // shifting the start of every cell to its right.
            this.Text116.ClientRectangle = new RectangleD(0, 0.09, 11, 0.6);
            this.Text116.Guid = "7ff9ee6f3dd34bf1881363f56ecd1edf";
            this.Text116.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text116.Name = "Text116";
            this.Text116.GetValue += this.Text116__GetValue;
            this.Text116.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text116.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text116.Border = new StiBorder(StiBorderSides.All, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text116.Brush = new StiSolidBrush(Color.FromArgb(255, 242, 234, 221));
            this.Text116.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text116.Indicator = null;
            this.Text116.Interaction = null;
            this.Text116.Margins = new StiMargins(0, 0, 0, 0);
            this.Text116.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text116.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text50 = new StiText();
            this.Text50.ClientRectangle = new RectangleD(12.4, 0.09, 4.4, 0.6);
            this.Text50.Guid = "ac2740e839e248008706138866c33728";
            this.Text50.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text50.Name = "Text50";
            this.Text50.GetValue += this.Text50__GetValue;
            this.Text50.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text50.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text50.Border = new StiBorder(StiBorderSides.All, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text50.Brush = new StiSolidBrush(Color.FromArgb(255, 242, 234, 221));
            this.Text50.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text50.Indicator = null;
            this.Text50.Interaction = null;
            this.Text50.Margins = new StiMargins(0, 0, 0, 0);
            this.Text50.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text50.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text51 = new StiText();
            this.Text51.ClientRectangle = new RectangleD(11, 0.09, 1.4, 0.6);
            this.Text51.Guid = "f6e72829f5ba459b98eba0e78b4eb674";
            this.Text51.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text51.Name = "Text51";
            this.Text51.GetValue += this.Text51__GetValue;
            this.Text51.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text51.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text51.Border = new StiBorder(StiBorderSides.All, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text51.Brush = new StiSolidBrush(Color.FromArgb(255, 242, 234, 221));
            this.Text51.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text51.Indicator = null;
            this.Text51.Interaction = null;
            this.Text51.Margins = new StiMargins(0, 0, 0, 0);
            this.Text51.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text51.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // HeaderBand3 is not created in this method and must already exist when this runs.
            this.HeaderBand3.Guid = null;
            this.HeaderBand3.Interaction = null;
            this.DataBand2 = new StiDataBand();
            // CanShrink lets a detail row take less than its 0.6 height when its contents need
            // less.
            this.DataBand2.CanShrink = true;
            this.DataBand2.ClientRectangle = new RectangleD(0, 10.2, 26.9, 0.6);
            // This name must match the registered data source exactly, or the band has no rows.
            // Every column named in Sort below must be a column that this source returns.
            this.DataBand2.DataSourceName = "sp_conAnalisisCtaCte";
            this.DataBand2.Name = "DataBand2";
            // The sort array is read in pairs, direction first and column second, so these 10
            // strings are 5 ascending keys: tipo_docto, num_docto, fecha, numero, linea. A later
            // key only orders rows that tie on every earlier key, so fecha only orders movements
            // within the same document type and number. Adding or removing a single string shifts
            // the pairing and every following key is misread.
            this.DataBand2.Sort = new string[] {
                    "ASC",
                    "tipo_docto",
                    "ASC",
                    "num_docto",
                    "ASC",
                    "fecha",
                    "ASC",
                    "numero",
                    "ASC",
                    "linea"};
            this.DataBand2.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.DataBand2.Brush = new StiSolidBrush(Color.Transparent);
            this.DataBand2.BusinessObjectGuid = null;
            this.DataBand2.DataRelationName = null;
            this.DataBand2.Guid = null;
            this.DataBand2.Interaction = null;
            this.DataBand2.MasterComponent = null;
            this.GroupFooterBand8 = new StiGroupFooterBand();
            // The group footers below are stacked at y 11.6, 12.4, 13.2 and 14.4, under the detail
            // band at 10.2 and above the summary at 15.8.
            this.GroupFooterBand8.CanShrink = true;
            // This footer has zero height, so it adds no space to the page. What it contributes is
            // the AfterPrint handler attached below.
            this.GroupFooterBand8.ClientRectangle = new RectangleD(0, 11.6, 26.9, 0);
            this.GroupFooterBand8.Name = "GroupFooterBand8";
            this.GroupFooterBand8.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.GroupFooterBand8.Brush = new StiSolidBrush(Color.Transparent);
            this.GroupFooterBand8.Guid = null;
            this.GroupFooterBand8.Interaction = null;
            // The handler runs each time this footer is output, which is once at the end of each
            // of its groups. Anything the handler resets or accumulates therefore follows the
            // group boundaries.
            this.GroupFooterBand8.AfterPrint += this.GroupFooterBand8_AfterPrint;
            // This footer has zero height and no handler, so it prints nothing visible.
            this.GroupFooterBand7 = new StiGroupFooterBand();
            this.GroupFooterBand7.CanShrink = true;
            this.GroupFooterBand7.ClientRectangle = new RectangleD(0, 12.4, 26.9, 0);
            this.GroupFooterBand7.Name = "GroupFooterBand7";
            this.GroupFooterBand7.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.GroupFooterBand7.Brush = new StiSolidBrush(Color.Transparent);
            this.GroupFooterBand7.Guid = null;
            this.GroupFooterBand7.Interaction = null;
            this.GroupFooterBand4 = new StiGroupFooterBand();
            this.GroupFooterBand4.CanShrink = true;
            this.GroupFooterBand4.ClientRectangle = new RectangleD(0, 13.2, 26.9, 0.4);
            this.GroupFooterBand4.Name = "GroupFooterBand4";
            this.GroupFooterBand4.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.GroupFooterBand4.Brush = new StiSolidBrush(Color.Transparent);
            this.Text62 = new StiText();
            // The three numeric columns are 2 wide and start at 16.8, 18.8 and 20.8, so they end
            // at 22.8. The same x offsets are reused by Text129/130/131 in GroupFooterBand3 and by
            // Text67/68/69 in the summary band. Moving one of these columns without moving the
            // others puts its totals under the wrong column.
            this.Text62.ClientRectangle = new RectangleD(20.8, 0, 2, 0.4);
            this.Text62.Guid = "88ecfbd0c8ed4611b7b88eac903d20c4";
            this.Text62.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text62.Name = "Text62";
            this.Text62.GetValue += this.Text62__GetValue;
            this.Text62.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text62.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text62.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text62.Brush = new StiSolidBrush(Color.Transparent);
            this.Text62.Font = new Font("Arial", 7F);
            this.Text62.Indicator = null;
            this.Text62.Interaction = null;
            this.Text62.Margins = new StiMargins(0, 0, 0, 0);
            this.Text62.TextBrush = new StiSolidBrush(Color.Black);
            // The number format arguments are: negative pattern 1, decimal separator ",", 0
            // decimal digits, group separator ".", group size 3, grouping on, local settings off,
            // and a single space shown for null. For example, 1234567 prints as "1.234.567".
            // Because local settings are off, the Windows regional number format does not change
            // this output.
            this.Text62.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text62.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text61 = new StiText();
            this.Text61.ClientRectangle = new RectangleD(18.8, 0, 2, 0.4);
            this.Text61.Guid = "0cbc349369e34b78b812a2841fc2b5e9";
            this.Text61.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text61.Name = "Text61";
            this.Text61.GetValue += this.Text61__GetValue;
            this.Text61.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text61.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text61.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text61.Brush = new StiSolidBrush(Color.Transparent);
            this.Text61.Font = new Font("Arial", 7F);
            this.Text61.Indicator = null;
            this.Text61.Interaction = null;
            this.Text61.Margins = new StiMargins(0, 0, 0, 0);
            this.Text61.TextBrush = new StiSolidBrush(Color.Black);
            this.Text61.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text61.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text60 = new StiText();
            this.Text60.ClientRectangle = new RectangleD(16.8, 0, 2, 0.4);
            this.Text60.Guid = "228bc89abc2a46eba83ae54f5f2fde5e";
            this.Text60.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text60.Name = "Text60";
            this.Text60.GetValue += this.Text60__GetValue;
            this.Text60.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text60.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text60.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text60.Brush = new StiSolidBrush(Color.Transparent);
            this.Text60.Font = new Font("Arial", 7F);
            this.Text60.Indicator = null;
            this.Text60.Interaction = null;
            this.Text60.Margins = new StiMargins(0, 0, 0, 0);
            this.Text60.TextBrush = new StiSolidBrush(Color.Black);
            this.Text60.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text60.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text79 = new StiText();
            this.Text79.ClientRectangle = new RectangleD(0.2, 0, 1.8, 0.4);
            this.Text79.Guid = "e6999b8fa23e4b97b3c262d9107ab792";
            this.Text79.Name = "Text79";
            this.Text79.GetValue += this.Text79__GetValue;
            this.Text79.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text79.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text79.Brush = new StiSolidBrush(Color.Transparent);
            this.Text79.Font = new Font("Arial", 8F);
            this.Text79.Indicator = null;
            this.Text79.Interaction = null;
            this.Text79.Margins = new StiMargins(0, 0, 0, 0);
            this.Text79.TextBrush = new StiSolidBrush(Color.Black);
            this.Text79.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text79.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text83 = new StiText();
            this.Text83.ClientRectangle = new RectangleD(2, 0, 8.8, 0.4);
            this.Text83.Guid = "eaad771fe5fe4b51af077355ad770c4f";
            this.Text83.Name = "Text83";
            this.Text83.GetValue += this.Text83__GetValue;
            this.Text83.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text83.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text83.Brush = new StiSolidBrush(Color.Transparent);
            this.Text83.Font = new Font("Arial", 8F);
            this.Text83.Indicator = null;
            this.Text83.Interaction = null;
            this.Text83.Margins = new StiMargins(0, 0, 0, 0);
            this.Text83.TextBrush = new StiSolidBrush(Color.Black);
            this.Text83.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text75 = new StiText();
            this.Text75.ClientRectangle = new RectangleD(12.4, 0, 4.4, 0.4);
            this.Text75.Guid = "d9253ca1249e4040bb25addcf3231065";
            this.Text75.Name = "Text75";
            this.Text75.GetValue += this.Text75__GetValue;
            // This cell is marked as a system-variables text. Its value still comes from the
            // GetValue handler attached above.
            this.Text75.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
            this.Text75.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text75.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text75.Brush = new StiSolidBrush(Color.Transparent);
            this.Text75.Font = new Font("Arial", 7F);
            this.Text75.Indicator = null;
            this.Text75.Interaction = null;
            this.Text75.Margins = new StiMargins(0, 0, 0, 0);
            this.Text75.TextBrush = new StiSolidBrush(Color.Black);
            this.Text75.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text75.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text76 = new StiText();
            this.Text76.ClientRectangle = new RectangleD(11, 0, 1.4, 0.4);
            this.Text76.Guid = "4b5f3cd59f34424ca167f5be36f4c1b1";
            this.Text76.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text76.Name = "Text76";
            this.Text76.GetValue += this.Text76__GetValue;
            this.Text76.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
            this.Text76.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text76.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text76.Brush = new StiSolidBrush(Color.Transparent);
            this.Text76.Font = new Font("Arial", 7F);
            this.Text76.Indicator = null;
            this.Text76.Interaction = null;
            this.Text76.Margins = new StiMargins(0, 0, 0, 0);
            this.Text76.TextBrush = new StiSolidBrush(Color.Black);
            this.Text76.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text76.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand4.Guid = null;
            this.GroupFooterBand4.Interaction = null;
            // The handler is attached only after the child texts are built. The order of
            // attachment within this method does not change when it fires.
            this.GroupFooterBand4.AfterPrint += this.GroupFooterBand4_AfterPrint;
            this.GroupFooterBand3 = new StiGroupFooterBand();
            // Without CanShrink, this footer always takes its full 0.6 height, even when its texts
            // need less.
            this.GroupFooterBand3.ClientRectangle = new RectangleD(0, 14.4, 26.9, 0.6);
            this.GroupFooterBand3.Name = "GroupFooterBand3";
            this.GroupFooterBand3.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.GroupFooterBand3.Brush = new StiSolidBrush(Color.Transparent);
            this.Text132 = new StiText();
            // This cell covers 14 to 26.8 and draws a top border. Text44 covers 14 to 22.8 in the
            // same band, also with a top border, so the two overlap from 14 to 22.8.
            // Text132_Conditions runs before this cell prints.
            this.Text132.ClientRectangle = new RectangleD(14, 0, 12.8, 0.4);
            // This is attached before GetValue, but the two are separate events. The conditions
            // handler runs on BeforePrint for every rendering of this cell.
            this.Text132.BeforePrint += this.Text132_Conditions;
            this.Text132.Guid = "9b6f10874a8440c6b3f6d12c3f9e098a";
            this.Text132.Name = "Text132";
            this.Text132.GetValue += this.Text132__GetValue;
            this.Text132.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text132.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text132.Border = new StiBorder(StiBorderSides.Top, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text132.Brush = new StiSolidBrush(Color.Transparent);
            this.Text132.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text132.Indicator = null;
            this.Text132.Interaction = null;
            this.Text132.Margins = new StiMargins(0, 0, 0, 0);
            this.Text132.TextBrush = new StiSolidBrush(Color.Black);
            this.Text132.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text132.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text129 = new StiText();
            this.Text129.ClientRectangle = new RectangleD(16.8, 0, 2, 0.4);
            this.Text129.Guid = "8827b451ef61499f8b7afc3a490ab1a9";
            this.Text129.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text129.Name = "Text129";
            this.Text129.GetValue += this.Text129__GetValue;
            this.Text129.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text129.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text129.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text129.Brush = new StiSolidBrush(Color.Transparent);
            this.Text129.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text129.Indicator = null;
            this.Text129.Interaction = null;
            this.Text129.Margins = new StiMargins(0, 0, 0, 0);
            this.Text129.TextBrush = new StiSolidBrush(Color.Black);
            this.Text129.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text129.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text130 = new StiText();
            this.Text130.ClientRectangle = new RectangleD(18.8, 0, 2, 0.4);
            this.Text130.Guid = "daebfcc6a61d447bb64d01fbb9164881";
            this.Text130.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text130.Name = "Text130";
            this.Text130.GetValue += this.Text130__GetValue;
            this.Text130.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text130.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text130.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text130.Brush = new StiSolidBrush(Color.Transparent);
            this.Text130.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text130.Indicator = null;
            this.Text130.Interaction = null;
            this.Text130.Margins = new StiMargins(0, 0, 0, 0);
            this.Text130.TextBrush = new StiSolidBrush(Color.Black);
            this.Text130.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text130.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text131 = new StiText();
            this.Text131.ClientRectangle = new RectangleD(20.8, 0, 2, 0.4);
            this.Text131.Guid = "c72ce797485b4a62bb2c86ad4f4cb3e8";
            this.Text131.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text131.Name = "Text131";
            this.Text131.GetValue += this.Text131__GetValue;
            this.Text131.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text131.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text131.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text131.Brush = new StiSolidBrush(Color.Transparent);
            this.Text131.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text131.Indicator = null;
            this.Text131.Interaction = null;
            this.Text131.Margins = new StiMargins(0, 0, 0, 0);
            this.Text131.TextBrush = new StiSolidBrush(Color.Black);
            this.Text131.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text131.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text44 = new StiText();
            this.Text44.ClientRectangle = new RectangleD(14, 0, 8.8, 0.4);
            this.Text44.Guid = "455c8f36b1af4bf7b558aac7ad5ec73b";
            this.Text44.Name = "Text44";
            this.Text44.GetValue += this.Text44__GetValue;
            this.Text44.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text44.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text44.Border = new StiBorder(StiBorderSides.Top, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text44.Brush = new StiSolidBrush(Color.Transparent);
            this.Text44.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text44.Indicator = null;
            this.Text44.Interaction = null;
            this.Text44.Margins = new StiMargins(0, 0, 0, 0);
            this.Text44.TextBrush = new StiSolidBrush(Color.Black);
            this.Text44.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text44.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand3.Guid = null;
            this.GroupFooterBand3.Interaction = null;
            // This band prints once, after all data rows. Its texts repeat the x layout of
            // GroupFooterBand3: 14, 16.8, 18.8 and 20.8.
            this.ReportSummaryBand1 = new StiReportSummaryBand();
            this.ReportSummaryBand1.ClientRectangle = new RectangleD(0, 15.8, 26.9, 0.6);
            this.ReportSummaryBand1.Name = "ReportSummaryBand1";
            this.ReportSummaryBand1.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.ReportSummaryBand1.Brush = new StiSolidBrush(Color.Transparent);
            this.Text66 = new StiText();
            this.Text66.ClientRectangle = new RectangleD(14, 0, 12.8, 0.4);
            // Text66 overlaps Text45 from 14 to 22.8, the same pairing as Text132 and Text44 in
            // the group footer. Its conditions handler runs before it prints.
            this.Text66.BeforePrint += this.Text66_Conditions;
            this.Text66.Guid = "1696c1049db742139cd765871b372bf0";
            this.Text66.Name = "Text66";
            this.Text66.GetValue += this.Text66__GetValue;
            this.Text66.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text66.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text66.Border = new StiBorder(StiBorderSides.Top, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text66.Brush = new StiSolidBrush(Color.Transparent);
            this.Text66.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text66.Indicator = null;
            this.Text66.Interaction = null;
            this.Text66.Margins = new StiMargins(0, 0, 0, 0);
            this.Text66.TextBrush = new StiSolidBrush(Color.Black);
            this.Text66.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text66.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text67 = new StiText();
            this.Text67.ClientRectangle = new RectangleD(16.8, 0, 2, 0.4);
            this.Text67.Guid = "f04f9e4a66a94d13b4377c60948ee96f";
            this.Text67.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text67.Name = "Text67";
            this.Text67.GetValue += this.Text67__GetValue;
            this.Text67.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text67.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text67.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text67.Brush = new StiSolidBrush(Color.Transparent);
            this.Text67.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text67.Indicator = null;
            this.Text67.Interaction = null;
            this.Text67.Margins = new StiMargins(0, 0, 0, 0);
            this.Text67.TextBrush = new StiSolidBrush(Color.Black);
            this.Text67.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text67.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text68 = new StiText();
            this.Text68.ClientRectangle = new RectangleD(18.8, 0, 2, 0.4);
            this.Text68.Guid = "6736dc32c80242f183c3d2aab533fb2d";
            this.Text68.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text68.Name = "Text68";
            this.Text68.GetValue += this.Text68__GetValue;
            this.Text68.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text68.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text68.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text68.Brush = new StiSolidBrush(Color.Transparent);
            this.Text68.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text68.Indicator = null;
            this.Text68.Interaction = null;
            this.Text68.Margins = new StiMargins(0, 0, 0, 0);
            this.Text68.TextBrush = new StiSolidBrush(Color.Black);
            this.Text68.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text68.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text69 = new StiText();
            this.Text69.ClientRectangle = new RectangleD(20.8, 0, 2, 0.4);
            this.Text69.Guid = "418b6556e8bc4a308db8e2b5bed835ba";
            this.Text69.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text69.Name = "Text69";
            this.Text69.GetValue += this.Text69__GetValue;
            this.Text69.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text69.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text69.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text69.Brush = new StiSolidBrush(Color.Transparent);
            this.Text69.Font = new Font("Arial", 7F, FontStyle.Bold);
            this.Text69.Indicator = null;
            this.Text69.Interaction = null;
            this.Text69.Margins = new StiMargins(0, 0, 0, 0);
            this.Text69.TextBrush = new StiSolidBrush(Color.Black);
            this.Text69.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text69.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text45 = new StiText();
            this.Text45.ClientRectangle = new RectangleD(14, 0, 8.8, 0.4);
            this.Text45.Guid = "14762d8e5eb44a95afe5bb2cc384a880";
            this.Text45.Name = "Text45";
            this.Text45.GetValue += this.Text45__GetValue;
            this.Text45.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text45.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text45.Border = new StiBorder(StiBorderSides.Top, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text45.Brush = new StiSolidBrush(Color.Transparent);
            this.Text45.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text45.Indicator = null;
            this.Text45.Interaction = null;
            this.Text45.Margins = new StiMargins(0, 0, 0, 0);
            this.Text45.TextBrush = new StiSolidBrush(Color.Black);
            this.Text45.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text45.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.ReportSummaryBand1.Guid = null;
            this.ReportSummaryBand1.Interaction = null;
            // Por_Cuenta_Resumida is not created in this method either. Its 0.5 margins on each
            // side leave 26.9 of a 27.9 page width, which is the width used by the bands.
            this.Por_Cuenta_Resumida.ExcelSheetValue = null;
            this.Por_Cuenta_Resumida.Interaction = null;
            this.Por_Cuenta_Resumida.Margins = new StiMargins(0.5, 0.5, 0.5, 0.5);
            this.Por_Cuenta_Resumida_Watermark = new StiWatermark();
            this.Por_Cuenta_Resumida_Watermark.Font = new Font("Arial", 100F);
            this.Por_Cuenta_Resumida_Watermark.Image = null;
            // An alpha of 50 out of 255 makes the watermark text about 20% opaque black (50 / 255
            // ≈ 0.2).
            this.Por_Cuenta_Resumida_Watermark.TextBrush = new StiSolidBrush(Color.FromArgb(50, 0, 0, 0));
            this.PorRut = new StiPage();
            // PorRut_Conditions runs before each rendering of this page.
            this.PorRut.BeforePrint += this.PorRut_Conditions;
            this.PorRut.Guid = "a9b375a851bc46d6949affe3ea0269e6";
            this.PorRut.Name = "PorRut";
            this.PorRut.Orientation = StiPageOrientation.Landscape;
            // These are Letter dimensions in centimetres, 21.6 by 27.9, with the width set to the
            // long side for landscape. The bands on this page are 26.9 wide, which leaves 1.0 in
            // total for the side margins.
            this.PorRut.PageHeight = 21.6;
            this.PorRut.PageWidth = 27.9;
            this.PorRut.PaperSize = System.Drawing.Printing.PaperKind.Letter;
            this.PorRut.Border = new StiBorder(StiBorderSides.None, Color.Black, 2, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.PorRut.Brush = new StiSolidBrush(Color.Transparent);
            this.PageHeaderBand1 = new StiPageHeaderBand();
            this.PageHeaderBand1.CanShrink = true;
            // The page header is 3.8 tall. It holds the text lines at 0 to 2.0, the title at 2.2,
            // and the two date lines at 2.8 and 3.2, each 0.4 tall, so the last date line ends at
            // 3.6.
            this.PageHeaderBand1.ClientRectangle = new RectangleD(0, 0.4, 26.9, 3.8);
            this.PageHeaderBand1.Name = "PageHeaderBand1";
            this.PageHeaderBand1.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.PageHeaderBand1.Brush = new StiSolidBrush(Color.Transparent);
            this.Text1 = new StiText();
            this.Text1.ClientRectangle = new RectangleD(7.6, 2.2, 7, 0.6);
            this.Text1.Guid = "84928d485f3445b08227ee70692e7851";
            this.Text1.Name = "Text1";
            this.Text1.GetValue += this.Text1__GetValue;
            this.Text1.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text1.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text1.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text1.Brush = new StiSolidBrush(Color.Transparent);
            this.Text1.Font = new Font("Arial", 10F, FontStyle.Bold);
            this.Text1.Indicator = null;
            this.Text1.Interaction = null;
            this.Text1.Margins = new StiMargins(0, 0, 0, 0);
            this.Text1.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text1.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text4 = new StiText();
            this.Text4.ClientRectangle = new RectangleD(0.2, 2.8, 20.4, 0.4);
            this.Text4.Guid = "c8ab7c02f9ab49bd9253fcc9fc0fdc7c";
            this.Text4.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text4.Name = "Text4";
            this.Text4.GetValue += this.Text4__GetValue;
            this.Text4.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text4.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text4.Brush = new StiSolidBrush(Color.Transparent);
            this.Text4.Font = new Font("Arial", 9F, FontStyle.Bold);
            this.Text4.Indicator = null;
            this.Text4.Interaction = null;
            this.Text4.Margins = new StiMargins(0, 0, 0, 0);
            this.Text4.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            // "d" is the short date pattern of the current culture, so the printed date order
            // depends on the machine that renders the report. A null value prints as a single
            // space.
            this.Text4.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("d", " ");
            this.Text4.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text19 = new StiText();
            this.Text19.ClientRectangle = new RectangleD(0.2, 3.2, 20.4, 0.4);
            this.Text19.Guid = "de8acd5e7aea4e21846dfab1b9cbd15f";
            this.Text19.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text19.Name = "Text19";
            this.Text19.GetValue += this.Text19__GetValue;
            this.Text19.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text19.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text19.Brush = new StiSolidBrush(Color.Transparent);
            this.Text19.Font = new Font("Arial", 9F, FontStyle.Bold);
            this.Text19.Indicator = null;
            this.Text19.Interaction = null;
            this.Text19.Margins = new StiMargins(0, 0, 0, 0);
            this.Text19.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text19.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("d", " ");
            this.Text19.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text22 = new StiText();
            this.Text22.ClientRectangle = new RectangleD(0, 0, 7.4, 0.4);
            this.Text22.Guid = "d164dfa7bf9744b5b643ba3064ec75d2";
            this.Text22.Name = "Text22";
            this.Text22.GetValue += this.Text22__GetValue;
            this.Text22.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text22.Brush = new StiSolidBrush(Color.Transparent);
            this.Text22.Font = new Font("Arial", 8F);
            this.Text22.Indicator = null;
            this.Text22.Interaction = null;
            this.Text22.Margins = new StiMargins(0, 0, 0, 0);
            this.Text22.TextBrush = new StiSolidBrush(Color.Black);
            this.Text22.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text23 = new StiText();
            this.Text23.ClientRectangle = new RectangleD(0, 0.4, 12.2, 0.4);
            this.Text23.Guid = "d55862b9d7e64f8aad9f19882aa3eb53";
            this.Text23.Name = "Text23";
            this.Text23.GetValue += this.Text23__GetValue;
            this.Text23.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text23.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text23.Brush = new StiSolidBrush(Color.Transparent);
            this.Text23.Font = new Font("Arial", 8F);
            this.Text23.Indicator = null;
            this.Text23.Interaction = null;
            this.Text23.Margins = new StiMargins(0, 0, 0, 0);
            this.Text23.TextBrush = new StiSolidBrush(Color.Black);
            this.Text23.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text27 = new StiText();
            this.Text27.ClientRectangle = new RectangleD(0, 1.2, 11.8, 0.6);
            this.Text27.Guid = "00e3fd3697554323a9a513b9cdd4644c";
            this.Text27.Name = "Text27";
            this.Text27.GetValue += this.Text27__GetValue;
            this.Text27.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text27.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text27.Brush = new StiSolidBrush(Color.Transparent);
            this.Text27.Font = new Font("Arial", 8F);
            this.Text27.Indicator = null;
            this.Text27.Interaction = null;
            this.Text27.Margins = new StiMargins(0, 0, 0, 0);
            this.Text27.TextBrush = new StiSolidBrush(Color.Black);
            this.Text27.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text41 = new StiText();
            this.Text41.ClientRectangle = new RectangleD(0, 0.8, 8.8, 0.4);
            this.Text41.Guid = "1549d7cd191d4ed6b121fcba1a7caca2";
            this.Text41.Name = "Text41";
            this.Text41.GetValue += this.Text41__GetValue;
            this.Text41.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text41.Brush = new StiSolidBrush(Color.Transparent);
            this.Text41.Font = new Font("Arial", 8F);
            this.Text41.Indicator = null;
            this.Text41.Interaction = null;
            this.Text41.Margins = new StiMargins(0, 0, 0, 0);
            this.Text41.TextBrush = new StiSolidBrush(Color.Black);
            this.Text41.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text37 = new StiText();
            this.Text37.ClientRectangle = new RectangleD(0, 1.6, 8.8, 0.4);
            this.Text37.Guid = "6bc4b46c963a4330a7ff774a65937f77";
            this.Text37.Name = "Text37";
            this.Text37.GetValue += this.Text37__GetValue;
            this.Text37.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text37.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text37.Brush = new StiSolidBrush(Color.Transparent);
            this.Text37.Font = new Font("Arial", 8F);
            this.Text37.Indicator = null;
            this.Text37.Interaction = null;
            this.Text37.Margins = new StiMargins(0, 0, 0, 0);
            this.Text37.TextBrush = new StiSolidBrush(Color.Black);
            this.Text37.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.PageHeaderBand1.Guid = null;
            this.PageHeaderBand1.Interaction = null;
            this.PageFooterBand1 = new StiPageFooterBand();
            // The footer starts at 20 and is 0.6 tall, so it ends at 20.6 on a 21.6 page, leaving
            // 1.0 below it.
            this.PageFooterBand1.ClientRectangle = new RectangleD(0, 20, 26.9, 0.6);
            this.PageFooterBand1.Name = "PageFooterBand1";
            this.PageFooterBand1.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.PageFooterBand1.Brush = new StiSolidBrush(Color.Transparent);
            this.Text64 = new StiText();
            this.Text64.ClientRectangle = new RectangleD(1.8, 0, 9.4, 0.6);
            this.Text64.Guid = "8766ab39fdf84475918df6c96cc6ebcd";
            this.Text64.Name = "Text64";
            this.Text64.GetValue += this.Text64__GetValue;
            // Unlike the surrounding cells, this one is marked as an expression.
            this.Text64.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text64.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Bottom;
            this.Text64.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text64.Brush = new StiSolidBrush(Color.Transparent);
            this.Text64.Font = new Font("Arial", 11F);
            this.Text64.Indicator = null;
            this.Text64.Interaction = null;
            this.Text64.Margins = new StiMargins(0, 0, 0, 0);
            this.Text64.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            // "f" is the full date with short time of the current culture. The result is
            // culture-dependent and can be longer than the 9.4 width allows on one line.
            this.Text64.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("f", " ");
            this.Text64.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text77 = new StiText();
            this.Text77.ClientRectangle = new RectangleD(0, 0, 1.8, 0.6);
            this.Text77.Guid = "6f13b0fe6eac493fb69ab86541b68f61";
            this.Text77.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text77.Name = "Text77";
            this.Text77.GetValue += this.Text77__GetValue;
            this.Text77.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text77.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Bottom;
            this.Text77.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text77.Brush = new StiSolidBrush(Color.Transparent);
            this.Text77.Font = new Font("Arial", 11F);
            this.Text77.Indicator = null;
            this.Text77.Interaction = null;
            this.Text77.Margins = new StiMargins(0, 0, 0, 0);
            this.Text77.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text77.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("D", " ");
            this.Text77.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text78 = new StiText();
            this.Text78.ClientRectangle = new RectangleD(19.6, 0, 7.2, 0.6);
            this.Text78.Guid = "990bfbb15f134752baa6e76e7c4acc37";
            this.Text78.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text78.Name = "Text78";
            this.Text78.GetValue += this.Text78__GetValue;
            this.Text78.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text78.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text78.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text78.Brush = new StiSolidBrush(Color.Transparent);
            this.Text78.Font = new Font("Arial", 11F);
            this.Text78.Indicator = null;
            this.Text78.Interaction = null;
            this.Text78.Margins = new StiMargins(0, 0, 0, 0);
            this.Text78.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            // This cell uses the same grouped, no-decimal number format as the totals. Whole
            // numbers print with "." between thousands.
            this.Text78.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text78.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.PageFooterBand1.Guid = null;
            this.PageFooterBand1.Interaction = null;
            this.GroupHeaderBand1 = new StiGroupHeaderBand();
            // CanShrink lets this header lose height when its contents need less than 0.4.
            this.GroupHeaderBand1.CanShrink = true;
            this.GroupHeaderBand1.ClientRectangle = new RectangleD(0, 5, 26.9, 0.4);
            this.GroupHeaderBand1.GetValue += this.GroupHeaderBand1__GetValue;
            // The engine tries to start a group on a new page rather than split it. A group taller
            // than a page still breaks across pages.
            this.GroupHeaderBand1.KeepGroupTogether = true;
            this.GroupHeaderBand1.Name = "GroupHeaderBand1";
            this.GroupHeaderBand1.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.GroupHeaderBand1.Brush = new StiSolidBrush(Color.Transparent);
            this.Text30 = new StiText();
            this.Text30.ClientRectangle = new RectangleD(0, 0, 1, 0.4);
            this.Text30.Guid = "98793d23a3c644dba64ee5d8b5dad787";
            this.Text30.Name = "Text30";
            this.Text30.GetValue += this.Text30__GetValue;
            this.Text30.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text30.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text30.Brush = new StiSolidBrush(Color.Transparent);
            this.Text30.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text30.Indicator = null;
            this.Text30.Interaction = null;
            this.Text30.Margins = new StiMargins(0, 0, 0, 0);
            // Group header texts use 183,117,64, which is a different shade from the 193,152,89
            // used for headings. The two colors are not interchangeable when restyling.
            this.Text30.TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
            this.Text30.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text26 = new StiText();
            this.Text26.ClientRectangle = new RectangleD(1.6, 0, 2.2, 0.4);
            this.Text26.Guid = "28ae79439895472c9ca0b5c9e7303935";
            this.Text26.Name = "Text26";
            this.Text26.GetValue += this.Text26__GetValue;
            this.Text26.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text26.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text26.Brush = new StiSolidBrush(Color.Transparent);
            this.Text26.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text26.Indicator = null;
            this.Text26.Interaction = null;
            this.Text26.Margins = new StiMargins(0, 0, 0, 0);
            this.Text26.TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
            this.Text26.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text26.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text28 = new StiText();
            this.Text28.ClientRectangle = new RectangleD(3.8, 0, 12.8, 0.4);
            this.Text28.Guid = "cab3ad1c15a94f66b7eaf34721da7e5c";
            this.Text28.Name = "Text28";
            this.Text28.GetValue += this.Text28__GetValue;
            this.Text28.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text28.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text28.Brush = new StiSolidBrush(Color.Transparent);
            this.Text28.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text28.Indicator = null;
            this.Text28.Interaction = null;
            this.Text28.Margins = new StiMargins(0, 0, 0, 0);
            this.Text28.TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
            this.Text28.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand1.Guid = null;
            this.GroupHeaderBand1.Interaction = null;
            this.GroupHeaderBand2 = new StiGroupHeaderBand();
            this.GroupHeaderBand2.ClientRectangle = new RectangleD(0, 6.2, 26.9, 0.4);
            this.GroupHeaderBand2.GetValue += this.GroupHeaderBand2__GetValue;
            this.GroupHeaderBand2.Name = "GroupHeaderBand2";
            this.GroupHeaderBand2.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.GroupHeaderBand2.Brush = new StiSolidBrush(Color.Transparent);
            this.Text24 = new StiText();
            this.Text24.ClientRectangle = new RectangleD(0, 0, 1.4, 0.4);
            this.Text24.Guid = "7ff9ee6f3dd34bf1881363f56ecd1edf";
            this.Text24.Name = "Text24";
            this.Text24.GetValue += this.Text24__GetValue;
            this.Text24.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text24.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text24.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text24.Brush = new StiSolidBrush(Color.Transparent);
            this.Text24.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text24.Indicator = null;
            this.Text24.Interaction = null;
            this.Text24.Margins = new StiMargins(0, 0, 0, 0);
            this.Text24.TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
            this.Text24.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text25 = new StiText();
            this.Text25.ClientRectangle = new RectangleD(1.6, 0, 2.2, 0.4);
            this.Text25.Name = "Text25";
            this.Text25.GetValue += this.Text25__GetValue;
            this.Text25.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text25.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text25.Brush = new StiSolidBrush(Color.Transparent);
            this.Text25.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text25.Guid = null;
            this.Text25.Indicator = null;
            this.Text25.Interaction = null;
            this.Text25.Margins = new StiMargins(0, 0, 0, 0);
            this.Text25.TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
            this.Text25.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text52 = new StiText();
            this.Text52.ClientRectangle = new RectangleD(3.8, 0, 8.4, 0.4);
            this.Text52.Name = "Text52";
            this.Text52.GetValue += this.Text52__GetValue;
            this.Text52.Border = new StiBorder(StiBorderSides.None, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text52.Brush = new StiSolidBrush(Color.Transparent);
            this.Text52.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text52.Guid = null;
            this.Text52.Indicator = null;
            this.Text52.Interaction = null;
            this.Text52.Margins = new StiMargins(0, 0, 0, 0);
            this.Text52.TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
            this.Text52.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupHeaderBand2.Guid = null;
            this.GroupHeaderBand2.Interaction = null;
            // This handler runs each time this group header is output, once per group start.
            this.GroupHeaderBand2.AfterPrint += this.GroupHeaderBand2_AfterPrint;
            this.HeaderBand1 = new StiHeaderBand();
            this.HeaderBand1.ClientRectangle = new RectangleD(0, 7.4, 26.9, 0.8);
            this.HeaderBand1.Name = "HeaderBand1";
            // The column headings print even when the detail band has no rows, so an empty result
            // still shows the table header.
            this.HeaderBand1.PrintIfEmpty = true;
            this.HeaderBand1.Border = new StiBorder(StiBorderSides.None, Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.HeaderBand1.Brush = new StiSolidBrush(Color.Transparent);
            this.Text11 = new StiText();
            // The heading cells sit 0.09 down in a 0.8 band and are 0.6 tall, so they end at 0.69.
            // Text10, Text12 and Text11 are edge to edge: 0 to 1.4, 1.4 to 2.0, and 2.0 to 4.0.
            this.Text11.ClientRectangle = new RectangleD(2, 0.09, 2, 0.6);
            this.Text11.Guid = "a8714237fff441aa90c5bb2bde834fc5";
            this.Text11.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text11.Name = "Text11";
            this.Text11.GetValue += this.Text11__GetValue;
            this.Text11.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text11.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text11.Border = new StiBorder(StiBorderSides.All, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text11.Brush = new StiSolidBrush(Color.FromArgb(255, 242, 234, 221));
            this.Text11.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text11.Indicator = null;
            this.Text11.Interaction = null;
            this.Text11.Margins = new StiMargins(0, 0, 0, 0);
            this.Text11.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text11.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text10 = new StiText();
            this.Text10.ClientRectangle = new RectangleD(0, 0.09, 1.4, 0.6);
            this.Text10.Guid = "5c848dd095aa40ba9ad72e6a2d45b66c";
            this.Text10.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text10.Name = "Text10";
            this.Text10.GetValue += this.Text10__GetValue;
            this.Text10.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text10.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text10.Border = new StiBorder(StiBorderSides.All, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text10.Brush = new StiSolidBrush(Color.FromArgb(255, 242, 234, 221));
            this.Text10.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text10.Indicator = null;
            this.Text10.Interaction = null;
            this.Text10.Margins = new StiMargins(0, 0, 0, 0);
            this.Text10.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text10.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text12 = new StiText();
            this.Text12.ClientRectangle = new RectangleD(1.4, 0.09, 0.6, 0.6);
            this.Text12.Guid = "d568dd28ca7c4ccba98e567ca4701e6e";
            this.Text12.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text12.Name = "Text12";
            this.Text12.GetValue += this.Text12__GetValue;
            this.Text12.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text12.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text12.Border = new StiBorder(StiBorderSides.All, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text12.Brush = new StiSolidBrush(Color.FromArgb(255, 242, 234, 221));
            this.Text12.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text12.Indicator = null;
            this.Text12.Interaction = null;
            this.Text12.Margins = new StiMargins(0, 0, 0, 0);
            this.Text12.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text12.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text13 = new StiText();
            this.Text13.ClientRectangle = new RectangleD(17.2, 0.09, 2, 0.6);
            this.Text13.Guid = "9c1afee74755414db1fba7b1e62d0b98";
            this.Text13.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text13.Name = "Text13";
            this.Text13.GetValue += this.Text13__GetValue;
            this.Text13.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text13.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text13.Border = new StiBorder(StiBorderSides.All, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text13.Brush = new StiSolidBrush(Color.FromArgb(255, 242, 234, 221));
            this.Text13.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text13.Indicator = null;
            this.Text13.Interaction = null;
            this.Text13.Margins = new StiMargins(0, 0, 0, 0);
            this.Text13.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text13.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text9 = new StiText();
            this.Text9.ClientRectangle = new RectangleD(4.8, 0.09, 6.2, 0.6);
            this.Text9.Guid = "0695d484c60a4bee92e73991d728a969";
            this.Text9.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text9.Name = "Text9";
            this.Text9.GetValue += this.Text9__GetValue;
            this.Text9.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text9.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
            this.Text9.Border = new StiBorder(StiBorderSides.All, Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(Color.Black), false);
            this.Text9.Brush = new StiSolidBrush(Color.FromArgb(255, 242, 234, 221));
            this.Text9.Font = new Font("Arial", 8F, FontStyle.Bold);
            this.Text9.Indicator = null;
            this.Text9.Interaction = null;
            this.Text9.Margins = new StiMargins(0, 0, 0, 0);
            this.Text9.TextBrush = new StiSolidBrush(Color.FromArgb(255, 193, 152, 89));
            this.Text9.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // Only the position, guid and alignment of Text14 are set here. Its remaining
            // properties are set after the hand-off below, so Text14 must not be moved out of this
            // method without them.
            this.Text14 = new StiText();
            this.Text14.ClientRectangle = new RectangleD(19.2, 0.09, 2, 0.6);
            this.Text14.Guid = "91ed504dd7b34800a88b9544b5405fae";
            this.Text14.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            // This must stay the last call. Text14 is created above but only partly set up, and
            // the next step continues configuring it.
            this.InitializeComponent6();
        }
    }
    
}
