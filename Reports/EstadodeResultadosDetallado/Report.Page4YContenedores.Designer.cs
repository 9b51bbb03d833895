namespace Reports {
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Components.TextFormats;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Units;
    using Stimulsoft.Report.Print;
    using Stimulsoft.Base.Drawing;
    
    public partial class Report : Stimulsoft.Report.StiReport {

/// <summary>
/// Continues building the report layout. It finishes the Page4 components, sets each component's
/// Page and Parent, attaches render handlers, registers the aggregate accumulators, fills every
/// band's component list in render order, and declares the two stored-procedure data sources. Each
/// step refers to objects created earlier, so this method must run after the earlier
/// InitializeComponent parts.
/// </summary>
public void InitializeComponent4() {



this.Text127.Type = StiSystemTextType.Expression;
// The border has no sides, so its gray color (105, 105, 105) and its width are stored but never
// drawn. Turning on any side would draw in that color.
Text127.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text127.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text127.Font = new System.Drawing.Font("Arial", 7F);
// Indicator and Interaction are set to null explicitly, so these cells have no data indicator and
// no click or drill-down behavior.
this.Text127.Indicator = null;
this.Text127.Interaction = null;
this.Text127.Margins = new StiMargins(0, 0, 0, 0);
this.Text127.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
// The text options disable word wrap and trimming. Text that is too wide for its cell is not
// wrapped onto a second line.
this.Text127.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text127.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text127__GetValue);

            this.Text128 = new StiText();
            // The amount columns sit side by side: 10.4 + 4.2 = 14.6 for the month column, then
            // 14.6 + 4.2 = 18.8 for the accumulated column. If either width changes, the other
            // position must move as well, or the cells overlap or leave a gap.
            this.Text128.ClientRectangle = new RectangleD(10.4, 0, 4.2, 0.4);
            this.Text128.Guid = "a95b4654116c4f99bbe4a229d1c23c9d";
this.Text128.HorAlignment = StiTextHorAlignment.Right;
            this.Text128.Name = "Text128";



this.Text128.Type = StiSystemTextType.Expression;
Text128.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text128.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text128.Font = new System.Drawing.Font("Arial", 7F);
this.Text128.Indicator = null;
this.Text128.Interaction = null;
this.Text128.Margins = new StiMargins(0, 0, 0, 0);
this.Text128.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
// This number format shows zero decimal places, uses "," as the decimal separator and "." as the
// thousands separator, and groups digits in threes. For example, 1234567 prints as 1.234.567.
this.Text128.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
this.Text128.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text128.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text128__GetValue);

            this.Text129 = new StiText();
            this.Text129.ClientRectangle = new RectangleD(14.6, 0, 4.2, 0.4);
            this.Text129.Guid = "d3ece3f71a0c4af99be6348eeff5d59c";
this.Text129.HorAlignment = StiTextHorAlignment.Right;
            this.Text129.Name = "Text129";



Text129.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text129.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text129.Font = new System.Drawing.Font("Arial", 7F);
this.Text129.Indicator = null;
this.Text129.Interaction = null;
this.Text129.Margins = new StiMargins(0, 0, 0, 0);
this.Text129.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text129.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
this.Text129.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text129.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text129__GetValue);
// BeforePrint runs the conditions handler each time this text is about to print. This allows
// per-row changes to its appearance after the value is known.
this.Text129.BeforePrint += new System.EventHandler(this.Text129_Conditions);

            this.Text132 = new StiText();
            // The first cell starts at 0.2 and is 1.6 wide, ending at 1.8. That is where the
            // description cells in the footers start.
            this.Text132.ClientRectangle = new RectangleD(0.2, 0, 1.6, 0.4);
            this.Text132.Guid = "f707d9f9066246efa201e962c7fdca9a";
            this.Text132.Name = "Text132";



this.Text132.Type = StiSystemTextType.Expression;
Text132.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text132.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text132.Font = new System.Drawing.Font("Arial", 7F);
this.Text132.Indicator = null;
this.Text132.Interaction = null;
this.Text132.Margins = new StiMargins(0, 0, 0, 0);
this.Text132.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text132.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text132.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text132__GetValue);
// DataBand5 has no data relation and no master component. It iterates its source on its own and is
// not driven row by row by another band.
this.DataBand5.DataRelationName = null;
this.DataBand5.Interaction = null;
this.DataBand5.MasterComponent = null;
            this.GroupFooterBand8 = new StiGroupFooterBand();
            // GroupFooterBand8 starts at y = 5 with height 1. Its child texts use y = 0 to 0.8,
            // which leaves 0.2 of space at the bottom.
            this.GroupFooterBand8.ClientRectangle = new RectangleD(0, 5, 19, 1);
            this.GroupFooterBand8.Guid = "7b9b1ce8fd914e33a520006154d39395";
            this.GroupFooterBand8.Name = "GroupFooterBand8";




this.GroupFooterBand8.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
this.GroupFooterBand8.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
// A footer's conditions handler runs before the footer prints. It can change the whole band for a
// given group.
this.GroupFooterBand8.BeforePrint += new System.EventHandler(this.GroupFooterBand8_Conditions);
                this.Text133 = new StiText();
                this.Text133.ClientRectangle = new RectangleD(0.8, 0.4, 1, 0.4);
                this.Text133.Guid = "31cae40632e84d12884cc2ee89bd9fcb";
                this.Text133.Name = "Text133";



// The Totals type makes the engine evaluate this text after the group's aggregates have
// accumulated, not at the point where the band starts.
this.Text133.Type = StiSystemTextType.Totals;
Text133.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text133.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text133.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
this.Text133.Indicator = null;
this.Text133.Interaction = null;
this.Text133.Margins = new StiMargins(0, 0, 0, 0);
this.Text133.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text133.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text133.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text133__GetValue);
                this.Text134 = new StiText();
                this.Text134.ClientRectangle = new RectangleD(1.8, 0.4, 8.4, 0.4);
                this.Text134.Guid = "f1421170e4df4adfadb7d1ab2f5d518b";
                this.Text134.Name = "Text134";



// Text134 is an Expression in a footer band whose sibling cells are Totals. Its value is read when
// the footer is printed.
this.Text134.Type = StiSystemTextType.Expression;
Text134.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text134.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text134.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
this.Text134.Indicator = null;
this.Text134.Interaction = null;
this.Text134.Margins = new StiMargins(0, 0, 0, 0);
this.Text134.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text134.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text134.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text134__GetValue);
                this.Text135 = new StiText();
                this.Text135.ClientRectangle = new RectangleD(10.4, 0.4, 4.2, 0.4);
                this.Text135.Guid = "33b381d700d44ffc9311bca422d9d5cc";
this.Text135.HorAlignment = StiTextHorAlignment.Right;
                this.Text135.Name = "Text135";



// This cell is the group's month subtotal. It is right-aligned at 10.4, the same position as the
// row cell Text128, so the subtotal lines up under its column.
this.Text135.Type = StiSystemTextType.Totals;
Text135.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text135.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text135.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
this.Text135.Indicator = null;
this.Text135.Interaction = null;
this.Text135.Margins = new StiMargins(0, 0, 0, 0);
this.Text135.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text135.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
this.Text135.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text135.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text135__GetValue);
                this.Text136 = new StiText();
                this.Text136.ClientRectangle = new RectangleD(14.6, 0.4, 4.2, 0.4);
                this.Text136.Guid = "a6b548c40c73402e9cc78132f58a9ed5";
this.Text136.HorAlignment = StiTextHorAlignment.Right;
                this.Text136.Name = "Text136";



// This cell is the year-to-date subtotal, placed at 14.6 to line up with Text129 in the data rows.
this.Text136.Type = StiSystemTextType.Totals;
Text136.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text136.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text136.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
this.Text136.Indicator = null;
this.Text136.Interaction = null;
this.Text136.Margins = new StiMargins(0, 0, 0, 0);
this.Text136.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text136.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
this.Text136.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text136.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text136__GetValue);
// Only the year-to-date subtotal and the year-to-date row cell get a conditions handler. The month
// column does not.
this.Text136.BeforePrint += new System.EventHandler(this.Text136_Conditions);
                this.Text137 = new StiText();
                // Text137 spans from 0.2 to 14.6, a width of 14.4. Its only visible feature is the
                // bottom border, which draws a rule above the subtotal row.
                this.Text137.ClientRectangle = new RectangleD(0.2, 0, 14.4, 0.2);
                this.Text137.Guid = "3618265f89504be5826017ba3302df6e";
                this.Text137.Name = "Text137";



this.Text137.Type = StiSystemTextType.Totals;
Text137.Border = new StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
this.Text137.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text137.Font = new System.Drawing.Font("Arial", 8F);
this.Text137.Indicator = null;
this.Text137.Interaction = null;
this.Text137.Margins = new StiMargins(0, 0, 0, 0);
this.Text137.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text137.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
                this.Text138 = new StiText();
                // Text138 continues the rule from 14.6 to 18.8, giving 14.6 + 4.2 = 18.8. Together
                // the two texts form one line across the 19-wide band. Because this half is a
                // separate text with its own conditions handler, it can be styled on its own.
                this.Text138.ClientRectangle = new RectangleD(14.6, 0, 4.2, 0.2);
                this.Text138.Guid = "f1ebab463ff84cc68f3a73deae1cd456";
                this.Text138.Name = "Text138";



this.Text138.Type = StiSystemTextType.Totals;
Text138.Border = new StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
this.Text138.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text138.Font = new System.Drawing.Font("Arial", 8F);
this.Text138.Indicator = null;
this.Text138.Interaction = null;
this.Text138.Margins = new StiMargins(0, 0, 0, 0);
this.Text138.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text138.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
// The handler on this rule segment lets the line under the year-to-date column change
// independently of the rest of the rule.
this.Text138.BeforePrint += new System.EventHandler(this.Text138_Conditions);
this.GroupFooterBand8.Interaction = null;
            this.GroupFooterBand9 = new StiGroupFooterBand();
            // GroupFooterBand9 is 0.6 high. Its texts sit at y = 0.2 with height 0.4, so they fill
            // the band to its bottom edge.
            this.GroupFooterBand9.ClientRectangle = new RectangleD(0, 6.8, 19, 0.6);
            this.GroupFooterBand9.Guid = "81cb7d1b15e941018965d5e5397c6cd9";
            this.GroupFooterBand9.Name = "GroupFooterBand9";




this.GroupFooterBand9.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
this.GroupFooterBand9.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.GroupFooterBand9.BeforePrint += new System.EventHandler(this.GroupFooterBand9_Conditions);
                this.Text139 = new StiText();
                // Text139 is 8.6 wide, from 1.8 to 10.4, which meets the month column exactly. The
                // matching footer text in GroupFooterBand8 is 8.4 wide and ends at 10.2.
                this.Text139.ClientRectangle = new RectangleD(1.8, 0.2, 8.6, 0.4);
                this.Text139.Guid = "a3c8ccb2c0d544b8a870ce8eb4a17e54";
                this.Text139.Name = "Text139";



this.Text139.Type = StiSystemTextType.Expression;
Text139.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text139.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text139.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
this.Text139.Indicator = null;
this.Text139.Interaction = null;
this.Text139.Margins = new StiMargins(0, 0, 0, 0);
this.Text139.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text139.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text139.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text139__GetValue);
                this.Text140 = new StiText();
                this.Text140.ClientRectangle = new RectangleD(10.4, 0.2, 4.2, 0.4);
                this.Text140.Guid = "0ee0f8c6aba94a6280af5e0fa7eae5c2";
this.Text140.HorAlignment = StiTextHorAlignment.Right;
                this.Text140.Name = "Text140";



this.Text140.Type = StiSystemTextType.Totals;
Text140.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text140.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text140.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
this.Text140.Indicator = null;
this.Text140.Interaction = null;
this.Text140.Margins = new StiMargins(0, 0, 0, 0);
this.Text140.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text140.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
this.Text140.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text140.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text140__GetValue);
                this.Text141 = new StiText();
                this.Text141.ClientRectangle = new RectangleD(14.6, 0.2, 4.2, 0.4);
                this.Text141.Guid = "b84011d3e2d04247a5cde2993418c7e2";
this.Text141.HorAlignment = StiTextHorAlignment.Right;
                this.Text141.Name = "Text141";



this.Text141.Type = StiSystemTextType.Totals;
Text141.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text141.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text141.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
this.Text141.Indicator = null;
this.Text141.Interaction = null;
this.Text141.Margins = new StiMargins(0, 0, 0, 0);
this.Text141.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text141.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
this.Text141.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text141.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text141__GetValue);
this.Text141.BeforePrint += new System.EventHandler(this.Text141_Conditions);
this.GroupFooterBand9.Interaction = null;
            this.ReportSummaryBand3 = new StiReportSummaryBand();
            // The summary band is 1.4 high. Its totals use a 10-point bold font, larger than the
            // 7-point group rows, so the grand total stands out.
            this.ReportSummaryBand3.ClientRectangle = new RectangleD(0, 8.2, 19, 1.4);
            this.ReportSummaryBand3.Guid = "de65cfddf57a459cbed769867d046ae1";
            this.ReportSummaryBand3.Name = "ReportSummaryBand3";




this.ReportSummaryBand3.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
this.ReportSummaryBand3.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.ReportSummaryBand3.BeforePrint += new System.EventHandler(this.ReportSummaryBand3_Conditions);
                this.Text92 = new StiText();
                // Text92 spans from 0.2 to 10.6. That overlaps the month total, which starts at
                // 10.4, by 0.2. Text placed in that overlap can be covered by the total.
                this.Text92.ClientRectangle = new RectangleD(0.2, 0.4, 10.4, 0.4);
                this.Text92.Guid = "b612b87c5019423c9271ecfe535af7bd";
                this.Text92.Name = "Text92";



this.Text92.Type = StiSystemTextType.Totals;
Text92.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text92.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text92.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
this.Text92.Indicator = null;
this.Text92.Interaction = null;
this.Text92.Margins = new StiMargins(0, 0, 0, 0);
this.Text92.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text92.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text92.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text92__GetValue);
                this.Text94 = new StiText();
                this.Text94.ClientRectangle = new RectangleD(14.6, 0.4, 4.2, 0.4);
                this.Text94.Guid = "83e2e5a585c843958ac2541f2cd6643f";
this.Text94.HorAlignment = StiTextHorAlignment.Right;
                this.Text94.Name = "Text94";



this.Text94.Type = StiSystemTextType.Totals;
Text94.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text94.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text94.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
this.Text94.Indicator = null;
this.Text94.Interaction = null;
this.Text94.Margins = new StiMargins(0, 0, 0, 0);
this.Text94.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text94.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
this.Text94.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text94.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text94__GetValue);
this.Text94.BeforePrint += new System.EventHandler(this.Text94_Conditions);
                this.Text95 = new StiText();
                // This empty text is 0.2 high and has a bottom border only. It draws a rule above
                // the grand totals, laid out the same way as the rule in the group footer.
                this.Text95.ClientRectangle = new RectangleD(0.2, 0, 14.4, 0.2);
                this.Text95.Guid = "61e933c476f242c69870cdb1bfa6c2ea";
                this.Text95.Name = "Text95";



this.Text95.Type = StiSystemTextType.Totals;
Text95.Border = new StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
this.Text95.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text95.Font = new System.Drawing.Font("Arial", 8F);
this.Text95.Indicator = null;
this.Text95.Interaction = null;
this.Text95.Margins = new StiMargins(0, 0, 0, 0);
this.Text95.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text95.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
                this.Text96 = new StiText();
                this.Text96.ClientRectangle = new RectangleD(14.6, 0, 4.2, 0.2);
                this.Text96.Guid = "8ae865f03c884f0e92b09a4cc96e07b1";
                this.Text96.Name = "Text96";



this.Text96.Type = StiSystemTextType.Totals;
Text96.Border = new StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
this.Text96.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text96.Font = new System.Drawing.Font("Arial", 8F);
this.Text96.Indicator = null;
this.Text96.Interaction = null;
this.Text96.Margins = new StiMargins(0, 0, 0, 0);
this.Text96.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text96.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
// The right-hand half of the summary rule has its own conditions handler, just like the matching
// rule segment in the group footer.
this.Text96.BeforePrint += new System.EventHandler(this.Text96_Conditions);
                this.Text93 = new StiText();
                // Text93 is the month grand total and Text94 is the year-to-date grand total. They
                // are declared in the reverse of their left-to-right order, but their positions
                // alone decide where they print.
                this.Text93.ClientRectangle = new RectangleD(10.4, 0.4, 4.2, 0.4);
                this.Text93.Guid = "161e8e796790492aaeff446b71bfd4a4";
this.Text93.HorAlignment = StiTextHorAlignment.Right;
                this.Text93.Name = "Text93";



this.Text93.Type = StiSystemTextType.Totals;
Text93.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105))), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(105)), ((System.Byte)(105)), ((System.Byte)(105)))), false);
this.Text93.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
this.Text93.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
this.Text93.Indicator = null;
this.Text93.Interaction = null;
this.Text93.Margins = new StiMargins(0, 0, 0, 0);
this.Text93.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
this.Text93.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
this.Text93.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
this.Text93.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text93__GetValue);
this.ReportSummaryBand3.Interaction = null;
            // 
            // Page4
            // 
this.Page4.ExcelSheetValue = null;
            this.Page4.Interaction = null;

// Each margin is 1. A band width of 19 fills the printable area only when the page is 21 wide.
this.Page4.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);

            this.Page4_Watermark = new StiWatermark();
// At 100 points the watermark text is meant to span the page. Smaller values leave it as a small
// mark.
this.Page4_Watermark.Font = new System.Drawing.Font("Arial", 100F);
this.Page4_Watermark.Image = null;
// The watermark's alpha is 50 out of 255, about 20% opacity. This keeps any watermark text faint
// behind the figures.
this.Page4_Watermark.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(50)), ((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0))));
this.Report_PrinterSettings = new StiPrinterSettings();
// DataBandsUsedInPageTotals names the bands whose rows feed page-level totals. The match is on the
// band's Name string, not on the object. Renaming one of these bands without updating this list
// silently drops its rows from the page totals. The array holds exactly 8 entries, matching the 8
// assignments below.
string[] s145 = new string[8];
s145[0] = "GroupHeaderBand1";
s145[1] = "GroupHeaderBand2";
s145[2] = "GroupHeaderBand5";
s145[3] = "DataBand3";
s145[4] = "GroupHeaderBand7";
s145[5] = "DataBand4";
s145[6] = "GroupHeaderBand11";
s145[7] = "GroupHeaderBand9";
// The list is assigned once, after it has been filled completely. It mixes group header bands and
// data bands from Page3 and Page4, so it is not limited to a single page.
this.DataBandsUsedInPageTotals = s145;
this.PrinterSettings = this.Report_PrinterSettings;
            // Every component needs both Page and Parent. Parent places the component inside its
            // band, or directly on the page. Page ties it to the page it renders on. A component
            // whose Parent is set but whose Page is left null is placed without its page context.
            this.Page1.Report = this;
            this.Page1.Watermark = this.Page1_Watermark;
            this.PageHeaderBand1.Page = this.Page1;
            this.PageHeaderBand1.Parent = this.Page1;
            this.Text73.Page = this.Page1;
            this.Text73.Parent = this.PageHeaderBand1;
            this.Text1.Page = this.Page1;
            this.Text1.Parent = this.PageHeaderBand1;
            this.Text20.Page = this.Page1;
            this.Text20.Parent = this.PageHeaderBand1;
            this.Text21.Page = this.Page1;
            this.Text21.Parent = this.PageHeaderBand1;
            this.Text75.Page = this.Page1;
            this.Text75.Parent = this.PageHeaderBand1;
            this.Text22.Page = this.Page1;
            this.Text22.Parent = this.PageHeaderBand1;
            this.Text23.Page = this.Page1;
            this.Text23.Parent = this.PageHeaderBand1;
            this.Text27.Page = this.Page1;
            this.Text27.Parent = this.PageHeaderBand1;
            this.Text41.Page = this.Page1;
            this.Text41.Parent = this.PageHeaderBand1;
            this.Text81.Page = this.Page1;
            this.Text81.Parent = this.PageHeaderBand1;
            this.Text105.Page = this.Page1;
            this.Text105.Parent = this.PageHeaderBand1;
            this.HeaderBand1.Page = this.Page1;
            this.HeaderBand1.Parent = this.Page1;
            this.Text2.Page = this.Page1;
            this.Text2.Parent = this.HeaderBand1;
            this.Text3.Page = this.Page1;
            this.Text3.Parent = this.HeaderBand1;
            this.Text4.Page = this.Page1;
            this.Text4.Parent = this.HeaderBand1;
            this.GroupHeaderBand1.Page = this.Page1;
            this.GroupHeaderBand1.Parent = this.Page1;
            this.DataBand1.Page = this.Page1;
            this.DataBand1.Parent = this.Page1;
            this.Text5.Page = this.Page1;
            this.Text5.Parent = this.DataBand1;
            this.Text6.Page = this.Page1;
            this.Text6.Parent = this.DataBand1;
            this.Text7.Page = this.Page1;
            this.Text7.Parent = this.DataBand1;
            this.Text19.Page = this.Page1;
            this.Text19.Parent = this.DataBand1;
            this.GroupFooterBand1.Page = this.Page1;
            this.GroupFooterBand1.Parent = this.Page1;
            this.Text8.Page = this.Page1;
            this.Text8.Parent = this.GroupFooterBand1;
            this.Text9.Page = this.Page1;
            this.Text9.Parent = this.GroupFooterBand1;
            this.Text10.Page = this.Page1;
            this.Text10.Parent = this.GroupFooterBand1;
            this.Text12.Page = this.Page1;
            this.Text12.Parent = this.GroupFooterBand1;
            this.Text24.Page = this.Page1;
            this.Text24.Parent = this.GroupFooterBand1;
            this.Text25.Page = this.Page1;
            this.Text25.Parent = this.GroupFooterBand1;
            this.ReportSummaryBand1.Page = this.Page1;
            this.ReportSummaryBand1.Parent = this.Page1;
            this.Text11.Page = this.Page1;
            this.Text11.Parent = this.ReportSummaryBand1;
            this.Text13.Page = this.Page1;
            this.Text13.Parent = this.ReportSummaryBand1;
            this.Text14.Page = this.Page1;
            this.Text14.Parent = this.ReportSummaryBand1;
            this.Text26.Page = this.Page1;
            this.Text26.Parent = this.ReportSummaryBand1;
            this.Text28.Page = this.Page1;
            this.Text28.Parent = this.ReportSummaryBand1;
            this.Page2.Report = this;
            this.Page2.Watermark = this.Page2_Watermark;
            this.PageHeaderBand2.Page = this.Page2;
            this.PageHeaderBand2.Parent = this.Page2;
            this.Text29.Page = this.Page2;
            this.Text29.Parent = this.PageHeaderBand2;
            this.Text34.Page = this.Page2;
            this.Text34.Parent = this.PageHeaderBand2;
            this.Text35.Page = this.Page2;
            this.Text35.Parent = this.PageHeaderBand2;
            this.Text36.Page = this.Page2;
            this.Text36.Parent = this.PageHeaderBand2;
            this.Text76.Page = this.Page2;
            this.Text76.Parent = this.PageHeaderBand2;
            this.Text30.Page = this.Page2;
            this.Text30.Parent = this.PageHeaderBand2;
            this.Text31.Page = this.Page2;
            this.Text31.Parent = this.PageHeaderBand2;
            this.Text32.Page = this.Page2;
            this.Text32.Parent = this.PageHeaderBand2;
            this.Text33.Page = this.Page2;
            this.Text33.Parent = this.PageHeaderBand2;
            this.Text87.Page = this.Page2;
            this.Text87.Parent = this.PageHeaderBand2;
            this.Text110.Page = this.Page2;
            this.Text110.Parent = this.PageHeaderBand2;
            this.HeaderBand2.Page = this.Page2;
            this.HeaderBand2.Parent = this.Page2;
            this.Text66.Page = this.Page2;
            this.Text66.Parent = this.HeaderBand2;
            this.Text67.Page = this.Page2;
            this.Text67.Parent = this.HeaderBand2;
            this.Text68.Page = this.Page2;
            this.Text68.Parent = this.HeaderBand2;
            this.GroupHeaderBand3.Page = this.Page2;
            this.GroupHeaderBand3.Parent = this.Page2;
            this.GroupHeaderBand2.Page = this.Page2;
            this.GroupHeaderBand2.Parent = this.Page2;
            this.DataBand2.Page = this.Page2;
            this.DataBand2.Parent = this.Page2;
            this.Text37.Page = this.Page2;
            this.Text37.Parent = this.DataBand2;
            this.Text38.Page = this.Page2;
            this.Text38.Parent = this.DataBand2;
            this.Text39.Page = this.Page2;
            this.Text39.Parent = this.DataBand2;
            this.Text43.Page = this.Page2;
            this.Text43.Parent = this.DataBand2;
            this.GroupFooterBand2.Page = this.Page2;
            this.GroupFooterBand2.Parent = this.Page2;
            this.Text44.Page = this.Page2;
            this.Text44.Parent = this.GroupFooterBand2;
            this.Text45.Page = this.Page2;
            this.Text45.Parent = this.GroupFooterBand2;
            this.Text46.Page = this.Page2;
            this.Text46.Parent = this.GroupFooterBand2;
            this.Text47.Page = this.Page2;
            this.Text47.Parent = this.GroupFooterBand2;
            this.Text48.Page = this.Page2;
            this.Text48.Parent = this.GroupFooterBand2;
            this.Text49.Page = this.Page2;
            this.Text49.Parent = this.GroupFooterBand2;
            this.ReportSummaryBand2.Page = this.Page2;
            this.ReportSummaryBand2.Parent = this.Page2;
            this.Text50.Page = this.Page2;
            this.Text50.Parent = this.ReportSummaryBand2;
            this.Text51.Page = this.Page2;
            this.Text51.Parent = this.ReportSummaryBand2;
            this.Text52.Page = this.Page2;
            this.Text52.Parent = this.ReportSummaryBand2;
            this.Text53.Page = this.Page2;
            this.Text53.Parent = this.ReportSummaryBand2;
            this.Text54.Page = this.Page2;
            this.Text54.Parent = this.ReportSummaryBand2;
            this.Page3.Report = this;
            this.Page3.Watermark = this.Page3_Watermark;
            this.PageHeaderBand3.Page = this.Page3;
            this.PageHeaderBand3.Parent = this.Page3;
            this.Text58.Page = this.Page3;
            this.Text58.Parent = this.PageHeaderBand3;
            this.Text63.Page = this.Page3;
            this.Text63.Parent = this.PageHeaderBand3;
            this.Text64.Page = this.Page3;
            this.Text64.Parent = this.PageHeaderBand3;
            this.Text65.Page = this.Page3;
            this.Text65.Parent = this.PageHeaderBand3;
            this.Text80.Page = this.Page3;
            this.Text80.Parent = this.PageHeaderBand3;
            this.Text59.Page = this.Page3;
            this.Text59.Parent = this.PageHeaderBand3;
            this.Text60.Page = this.Page3;
            this.Text60.Parent = this.PageHeaderBand3;
            this.Text61.Page = this.Page3;
            this.Text61.Parent = this.PageHeaderBand3;
            this.Text62.Page = this.Page3;
            this.Text62.Parent = this.PageHeaderBand3;
            this.Text100.Page = this.Page3;
            this.Text100.Parent = this.PageHeaderBand3;
            this.Text111.Page = this.Page3;
            this.Text111.Parent = this.PageHeaderBand3;
            this.HeaderBand3.Page = this.Page3;
            this.HeaderBand3.Parent = this.Page3;
            this.Text71.Page = this.Page3;
            this.Text71.Parent = this.HeaderBand3;
            this.Text72.Page = this.Page3;
            this.Text72.Parent = this.HeaderBand3;
            this.Text74.Page = this.Page3;
            this.Text74.Parent = this.HeaderBand3;
            this.GroupHeaderBand4.Page = this.Page3;
            this.GroupHeaderBand4.Parent = this.Page3;
            this.GroupHeaderBand5.Page = this.Page3;
            this.GroupHeaderBand5.Parent = this.Page3;
            this.DataBand3.Page = this.Page3;
            this.DataBand3.Parent = this.Page3;
            this.Text77.Page = this.Page3;
            this.Text77.Parent = this.DataBand3;
            this.Text78.Page = this.Page3;
            this.Text78.Parent = this.DataBand3;
            this.Text79.Page = this.Page3;
            this.Text79.Parent = this.DataBand3;
            this.Text82.Page = this.Page3;
            this.Text82.Parent = this.DataBand3;
            this.GroupFooterBand4.Page = this.Page3;
            this.GroupFooterBand4.Parent = this.Page3;
            this.Text83.Page = this.Page3;
            this.Text83.Parent = this.GroupFooterBand4;
            this.Text84.Page = this.Page3;
            this.Text84.Parent = this.GroupFooterBand4;
            this.Text85.Page = this.Page3;
            this.Text85.Parent = this.GroupFooterBand4;
            this.Text86.Page = this.Page3;
            this.Text86.Parent = this.GroupFooterBand4;
            this.Text88.Page = this.Page3;
            this.Text88.Parent = this.GroupFooterBand4;
            this.Text70.Page = this.Page3;
            this.Text70.Parent = this.GroupFooterBand4;
            this.GroupFooterBand5.Page = this.Page3;
            this.GroupFooterBand5.Parent = this.Page3;
            this.Text89.Page = this.Page3;
            this.Text89.Parent = this.GroupFooterBand5;
            this.Text90.Page = this.Page3;
            this.Text90.Parent = this.GroupFooterBand5;
            this.Text91.Page = this.Page3;
            this.Text91.Parent = this.GroupFooterBand5;
            this.FooterBand1.Page = this.Page3;
            this.FooterBand1.Parent = this.Page3;
            this.Text97.Page = this.Page3;
            this.Text97.Parent = this.FooterBand1;
            this.Text98.Page = this.Page3;
            this.Text98.Parent = this.FooterBand1;
            this.Text99.Page = this.Page3;
            this.Text99.Parent = this.FooterBand1;
            this.Text101.Page = this.Page3;
            this.Text101.Parent = this.FooterBand1;
            this.Text69.Page = this.Page3;
            this.Text69.Parent = this.FooterBand1;
            this.GroupHeaderBand6.Page = this.Page3;
            this.GroupHeaderBand6.Parent = this.Page3;
            this.GroupHeaderBand7.Page = this.Page3;
            this.GroupHeaderBand7.Parent = this.Page3;
            this.DataBand4.Page = this.Page3;
            this.DataBand4.Parent = this.Page3;
            this.Text107.Page = this.Page3;
            this.Text107.Parent = this.DataBand4;
            this.Text108.Page = this.Page3;
            this.Text108.Parent = this.DataBand4;
            this.Text109.Page = this.Page3;
            this.Text109.Parent = this.DataBand4;
            this.Text112.Page = this.Page3;
            this.Text112.Parent = this.DataBand4;
            this.GroupFooterBand6.Page = this.Page3;
            this.GroupFooterBand6.Parent = this.Page3;
            this.Text113.Page = this.Page3;
            this.Text113.Parent = this.GroupFooterBand6;
            this.Text114.Page = this.Page3;
            this.Text114.Parent = this.GroupFooterBand6;
            this.Text115.Page = this.Page3;
            this.Text115.Parent = this.GroupFooterBand6;
            this.Text116.Page = this.Page3;
            this.Text116.Parent = this.GroupFooterBand6;
            this.Text118.Page = this.Page3;
            this.Text118.Parent = this.GroupFooterBand6;
            this.Text42.Page = this.Page3;
            this.Text42.Parent = this.GroupFooterBand6;
            this.GroupFooterBand7.Page = this.Page3;
            this.GroupFooterBand7.Parent = this.Page3;
            this.Text119.Page = this.Page3;
            this.Text119.Parent = this.GroupFooterBand7;
            this.Text120.Page = this.Page3;
            this.Text120.Parent = this.GroupFooterBand7;
            this.Text121.Page = this.Page3;
            this.Text121.Parent = this.GroupFooterBand7;
            this.FooterBand2.Page = this.Page3;
            this.FooterBand2.Parent = this.Page3;
            this.Text122.Page = this.Page3;
            this.Text122.Parent = this.FooterBand2;
            this.Text123.Page = this.Page3;
            this.Text123.Parent = this.FooterBand2;
            this.Text124.Page = this.Page3;
            this.Text124.Parent = this.FooterBand2;
            this.Text126.Page = this.Page3;
            this.Text126.Parent = this.FooterBand2;
            this.Text40.Page = this.Page3;
            this.Text40.Parent = this.FooterBand2;
            this.FooterBand3.Page = this.Page3;
            this.FooterBand3.Parent = this.Page3;
            this.Text102.Page = this.Page3;
            this.Text102.Parent = this.FooterBand3;
            this.Text103.Page = this.Page3;
            this.Text103.Parent = this.FooterBand3;
            this.Text104.Page = this.Page3;
            this.Text104.Parent = this.FooterBand3;
            this.Text106.Page = this.Page3;
            this.Text106.Parent = this.FooterBand3;
            this.Text18.Page = this.Page3;
            this.Text18.Parent = this.FooterBand3;
            this.GroupHeaderBand10.Page = this.Page3;
            this.GroupHeaderBand10.Parent = this.Page3;
            this.GroupHeaderBand11.Page = this.Page3;
            this.GroupHeaderBand11.Parent = this.Page3;
            this.DataBand6.Page = this.Page3;
            this.DataBand6.Parent = this.Page3;
            this.Text142.Page = this.Page3;
            this.Text142.Parent = this.DataBand6;
            this.Text143.Page = this.Page3;
            this.Text143.Parent = this.DataBand6;
            this.Text144.Page = this.Page3;
            this.Text144.Parent = this.DataBand6;
            this.Text147.Page = this.Page3;
            this.Text147.Parent = this.DataBand6;
            this.GroupFooterBand10.Page = this.Page3;
            this.GroupFooterBand10.Parent = this.Page3;
            this.Text148.Page = this.Page3;
            this.Text148.Parent = this.GroupFooterBand10;
            this.Text149.Page = this.Page3;
            this.Text149.Parent = this.GroupFooterBand10;
            this.Text150.Page = this.Page3;
            this.Text150.Parent = this.GroupFooterBand10;
            this.Text151.Page = this.Page3;
            this.Text151.Parent = this.GroupFooterBand10;
            this.Text152.Page = this.Page3;
            this.Text152.Parent = this.GroupFooterBand10;
            this.Text153.Page = this.Page3;
            this.Text153.Parent = this.GroupFooterBand10;
            this.FooterBand4.Page = this.Page3;
            this.FooterBand4.Parent = this.Page3;
            this.Text15.Page = this.Page3;
            this.Text15.Parent = this.FooterBand4;
            this.Text16.Page = this.Page3;
            this.Text16.Parent = this.FooterBand4;
            this.Text17.Page = this.Page3;
            this.Text17.Parent = this.FooterBand4;
            this.Page4.Report = this;
            this.Page4.Watermark = this.Page4_Watermark;
            this.Text157.Page = this.Page4;
            // Text157's Parent is Page4 itself rather than a band. Its position is therefore
            // measured against the page, not against a band.
            this.Text157.Parent = this.Page4;
            this.GroupFooterBand3.Page = this.Page4;
            this.GroupFooterBand3.Parent = this.Page4;
            this.Text55.Page = this.Page4;
            this.Text55.Parent = this.GroupFooterBand3;
            this.Text56.Page = this.Page4;
            this.Text56.Parent = this.GroupFooterBand3;
            this.Text57.Page = this.Page4;
            this.Text57.Parent = this.GroupFooterBand3;
            this.GroupHeaderBand8.Page = this.Page4;
            this.GroupHeaderBand8.Parent = this.Page4;
            this.GroupHeaderBand9.Page = this.Page4;
            this.GroupHeaderBand9.Parent = this.Page4;
            this.DataBand5.Page = this.Page4;
            this.DataBand5.Parent = this.Page4;
            this.Text127.Page = this.Page4;
            this.Text127.Parent = this.DataBand5;
            this.Text128.Page = this.Page4;
            this.Text128.Parent = this.DataBand5;
            this.Text129.Page = this.Page4;
            this.Text129.Parent = this.DataBand5;
            this.Text132.Page = this.Page4;
            this.Text132.Parent = this.DataBand5;
            this.GroupFooterBand8.Page = this.Page4;
            this.GroupFooterBand8.Parent = this.Page4;
            this.Text133.Page = this.Page4;
            this.Text133.Parent = this.GroupFooterBand8;
            this.Text134.Page = this.Page4;
            this.Text134.Parent = this.GroupFooterBand8;
            this.Text135.Page = this.Page4;
            this.Text135.Parent = this.GroupFooterBand8;
            this.Text136.Page = this.Page4;
            this.Text136.Parent = this.GroupFooterBand8;
            this.Text137.Page = this.Page4;
            this.Text137.Parent = this.GroupFooterBand8;
            this.Text138.Page = this.Page4;
            this.Text138.Parent = this.GroupFooterBand8;
            this.GroupFooterBand9.Page = this.Page4;
            this.GroupFooterBand9.Parent = this.Page4;
            this.Text139.Page = this.Page4;
            this.Text139.Parent = this.GroupFooterBand9;
            this.Text140.Page = this.Page4;
            this.Text140.Parent = this.GroupFooterBand9;
            this.Text141.Page = this.Page4;
            this.Text141.Parent = this.GroupFooterBand9;
            this.ReportSummaryBand3.Page = this.Page4;
            this.ReportSummaryBand3.Parent = this.Page4;
            this.Text92.Page = this.Page4;
            this.Text92.Parent = this.ReportSummaryBand3;
            this.Text94.Page = this.Page4;
            this.Text94.Parent = this.ReportSummaryBand3;
            this.Text95.Page = this.Page4;
            this.Text95.Parent = this.ReportSummaryBand3;
            this.Text96.Page = this.Page4;
            this.Text96.Parent = this.ReportSummaryBand3;
            this.Text93.Page = this.Page4;
            this.Text93.Parent = this.ReportSummaryBand3;
// Render handlers are attached only after every band has its Page and Parent, because the handlers
// may read band state. Bands with no entry in these lists, such as GroupHeaderBand3 and
// GroupHeaderBand10, get no BeginRender, EndRender or Rendering handler at all.
this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
this.DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
this.GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
this.GroupHeaderBand5.BeginRender += new System.EventHandler(this.GroupHeaderBand5__BeginRender);
this.GroupHeaderBand4.BeginRender += new System.EventHandler(this.GroupHeaderBand4__BeginRender);
this.DataBand3.BeginRender += new System.EventHandler(this.DataBand3__BeginRender);
this.GroupHeaderBand7.BeginRender += new System.EventHandler(this.GroupHeaderBand7__BeginRender);
this.GroupHeaderBand6.BeginRender += new System.EventHandler(this.GroupHeaderBand6__BeginRender);
this.DataBand4.BeginRender += new System.EventHandler(this.DataBand4__BeginRender);
this.GroupHeaderBand11.BeginRender += new System.EventHandler(this.GroupHeaderBand11__BeginRender);
this.GroupHeaderBand9.BeginRender += new System.EventHandler(this.GroupHeaderBand9__BeginRender);
this.GroupHeaderBand8.BeginRender += new System.EventHandler(this.GroupHeaderBand8__BeginRender);
// Every band that has a BeginRender handler also has an EndRender handler. This lets the state
// opened per band be closed per band.
this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
this.DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
this.GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
this.GroupHeaderBand5.EndRender += new System.EventHandler(this.GroupHeaderBand5__EndRender);
this.GroupHeaderBand4.EndRender += new System.EventHandler(this.GroupHeaderBand4__EndRender);
this.DataBand3.EndRender += new System.EventHandler(this.DataBand3__EndRender);
this.GroupHeaderBand7.EndRender += new System.EventHandler(this.GroupHeaderBand7__EndRender);
this.GroupHeaderBand6.EndRender += new System.EventHandler(this.GroupHeaderBand6__EndRender);
this.DataBand4.EndRender += new System.EventHandler(this.DataBand4__EndRender);
this.GroupHeaderBand11.EndRender += new System.EventHandler(this.GroupHeaderBand11__EndRender);
this.GroupHeaderBand9.EndRender += new System.EventHandler(this.GroupHeaderBand9__EndRender);
this.GroupHeaderBand8.EndRender += new System.EventHandler(this.GroupHeaderBand8__EndRender);
// Rendering fires once for each row or group instance. Fewer bands receive it than receive
// BeginRender: GroupHeaderBand4, GroupHeaderBand6 and GroupHeaderBand8 have begin and end handlers
// only.
this.GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
this.GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
this.GroupHeaderBand5.Rendering += new System.EventHandler(this.GroupHeaderBand5__Rendering);
this.DataBand3.Rendering += new System.EventHandler(this.DataBand3__Rendering);
this.GroupHeaderBand7.Rendering += new System.EventHandler(this.GroupHeaderBand7__Rendering);
this.DataBand4.Rendering += new System.EventHandler(this.DataBand4__Rendering);
this.GroupHeaderBand11.Rendering += new System.EventHandler(this.GroupHeaderBand11__Rendering);
this.GroupHeaderBand9.Rendering += new System.EventHandler(this.GroupHeaderBand9__Rendering);
// This handler is attached to the report itself, not to a band. It runs once, after the whole
// document has rendered.
this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
// AggregateFunctions must list every total accumulator used by a Totals-type text. The engine can
// only reset and accumulate the objects registered here. An accumulator left out stays at its
// initial value and prints as zero or as a stale figure. The array has 46 slots to match the 46
// assignments below. If you add an accumulator, enlarge the array, or the extra assignment throws
// IndexOutOfRangeException.
object[] s146 = new object[46];
s146[0] = this.Text10_Sum;
s146[1] = this.Text12_Sum;
s146[2] = this.Text13_Sum;
s146[3] = this.Text14_Sum;
s146[4] = this.Text51_Sum;
s146[5] = this.Text52_Sum;
s146[6] = this.Text46_Sum;
s146[7] = this.Text47_Sum;
s146[8] = this.Text56_Sum;
s146[9] = this.Text57_Sum;
s146[10] = this.Text85_Sum;
s146[11] = this.Text86_Sum;
s146[12] = this.Text90_Sum;
s146[13] = this.Text91_Sum;
s146[14] = this.Text98_Sum;
s146[15] = this.Text99_Sum;
s146[16] = this.Text103_Sum1;
s146[17] = this.Text104_Sum1;
s146[18] = this.Text16_Sum2;
s146[19] = this.Text17_Sum2;
s146[20] = this.Text140_Sum2;
s146[21] = this.Text141_Sum2;
s146[22] = this.Text94_Sum1;
s146[23] = this.Text93_Sum1;
s146[24] = this.Text115_Sum;
s146[25] = this.Text116_Sum;
s146[26] = this.Text120_Sum;
s146[27] = this.Text121_Sum;
s146[28] = this.Text123_Sum;
s146[29] = this.Text124_Sum;
s146[30] = this.Text103_Sum2;
s146[31] = this.Text104_Sum2;
s146[32] = this.Text16_Sum3;
s146[33] = this.Text17_Sum3;
s146[34] = this.Text140_Sum3;
s146[35] = this.Text141_Sum3;
s146[36] = this.Text94_Sum2;
s146[37] = this.Text93_Sum2;
s146[38] = this.Text150_Sum;
s146[39] = this.Text151_Sum;
s146[40] = this.Text16_Sum1;
s146[41] = this.Text17_Sum1;
s146[42] = this.Text135_Sum;
s146[43] = this.Text136_Sum;
s146[44] = this.Text140_Sum1;
s146[45] = this.Text141_Sum1;
// Several names differ only in their suffix (for example Text16_Sum1, Text16_Sum2, Text16_Sum3).
// These are separate accumulators for the same printed text, so each one needs its own slot.
// Merging them would make one running value serve several totals.
this.AggregateFunctions = s146;

            // Each collection is cleared before AddRange. Without the clear, running this method
            // again would add every child a second time and print it twice.
            this.PageHeaderBand1.Components.Clear();
            this.PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text73,
                        this.Text1,
                        this.Text20,
                        this.Text21,
                        this.Text75,
                        this.Text22,
                        this.Text23,
                        this.Text27,
                        this.Text41,
                        this.Text81,
                        this.Text105});
            // Header band children appear in the order given here. The order of sibling texts
            // matters only where they overlap.
            this.HeaderBand1.Components.Clear();
            this.HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text2,
                        this.Text3,
                        this.Text4});
            this.DataBand1.Components.Clear();
            this.DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text5,
                        this.Text6,
                        this.Text7,
                        this.Text19});
            this.GroupFooterBand1.Components.Clear();
            this.GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text8,
                        this.Text9,
                        this.Text10,
                        this.Text12,
                        this.Text24,
                        this.Text25});
            this.ReportSummaryBand1.Components.Clear();
            this.ReportSummaryBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text11,
                        this.Text13,
                        this.Text14,
                        this.Text26,
                        this.Text28});
            this.Page1.Components.Clear();
            // Page1's bands run in the order page header, header, group header, data, group
            // footer, summary. The summary band prints once after all groups, so it must stay
            // last.
            this.Page1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.PageHeaderBand1,
                        this.HeaderBand1,
                        this.GroupHeaderBand1,
                        this.DataBand1,
                        this.GroupFooterBand1,
                        this.ReportSummaryBand1});
            this.PageHeaderBand2.Components.Clear();
            this.PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text29,
                        this.Text34,
                        this.Text35,
                        this.Text36,
                        this.Text76,
                        this.Text30,
                        this.Text31,
                        this.Text32,
                        this.Text33,
                        this.Text87,
                        this.Text110});
            this.HeaderBand2.Components.Clear();
            this.HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text66,
                        this.Text67,
                        this.Text68});
            this.DataBand2.Components.Clear();
            this.DataBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text37,
                        this.Text38,
                        this.Text39,
                        this.Text43});
            this.GroupFooterBand2.Components.Clear();
            this.GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text44,
                        this.Text45,
                        this.Text46,
                        this.Text47,
                        this.Text48,
                        this.Text49});
            this.ReportSummaryBand2.Components.Clear();
            this.ReportSummaryBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text50,
                        this.Text51,
                        this.Text52,
                        this.Text53,
                        this.Text54});
            this.Page2.Components.Clear();
            // GroupHeaderBand3 is listed before GroupHeaderBand2, so band 3 forms the outer
            // grouping and band 2 the inner one. Swapping the two entries swaps the nesting.
            this.Page2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.PageHeaderBand2,
                        this.HeaderBand2,
                        this.GroupHeaderBand3,
                        this.GroupHeaderBand2,
                        this.DataBand2,
                        this.GroupFooterBand2,
                        this.ReportSummaryBand2});
            this.PageHeaderBand3.Components.Clear();
            this.PageHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text58,
                        this.Text63,
                        this.Text64,
                        this.Text65,
                        this.Text80,
                        this.Text59,
                        this.Text60,
                        this.Text61,
                        this.Text62,
                        this.Text100,
                        this.Text111});
            this.HeaderBand3.Components.Clear();
            this.HeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text71,
                        this.Text72,
                        this.Text74});
            this.DataBand3.Components.Clear();
            this.DataBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text77,
                        this.Text78,
                        this.Text79,
                        this.Text82});
            this.GroupFooterBand4.Components.Clear();
            this.GroupFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text83,
                        this.Text84,
                        this.Text85,
                        this.Text86,
                        this.Text88,
                        this.Text70});
            this.GroupFooterBand5.Components.Clear();
            this.GroupFooterBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text89,
                        this.Text90,
                        this.Text91});
            this.FooterBand1.Components.Clear();
            this.FooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text97,
                        this.Text98,
                        this.Text99,
                        this.Text101,
                        this.Text69});
            this.DataBand4.Components.Clear();
            this.DataBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text107,
                        this.Text108,
                        this.Text109,
                        this.Text112});
            this.GroupFooterBand6.Components.Clear();
            this.GroupFooterBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text113,
                        this.Text114,
                        this.Text115,
                        this.Text116,
                        this.Text118,
                        this.Text42});
            this.GroupFooterBand7.Components.Clear();
            this.GroupFooterBand7.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text119,
                        this.Text120,
                        this.Text121});
            this.FooterBand2.Components.Clear();
            this.FooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text122,
                        this.Text123,
                        this.Text124,
                        this.Text126,
                        this.Text40});
            this.FooterBand3.Components.Clear();
            this.FooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text102,
                        this.Text103,
                        this.Text104,
                        this.Text106,
                        this.Text18});
            this.DataBand6.Components.Clear();
            this.DataBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text142,
                        this.Text143,
                        this.Text144,
                        this.Text147});
            this.GroupFooterBand10.Components.Clear();
            this.GroupFooterBand10.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text148,
                        this.Text149,
                        this.Text150,
                        this.Text151,
                        this.Text152,
                        this.Text153});
            this.FooterBand4.Components.Clear();
            this.FooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text15,
                        this.Text16,
                        this.Text17});
            // The engine renders a page's bands in the order of this collection. Each group header
            // must come before the data band it groups, and the group footers must follow that
            // data band. The page holds four header, data and footer sequences back to back. For
            // example, GroupHeaderBand4 and GroupHeaderBand5 lead DataBand3, and GroupFooterBand4
            // and GroupFooterBand5 close it. Reordering entries across sequences changes which
            // rows each header and footer encloses.
            this.Page3.Components.Clear();
            this.Page3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.PageHeaderBand3,
                        this.HeaderBand3,
                        this.GroupHeaderBand4,
                        this.GroupHeaderBand5,
                        this.DataBand3,
                        this.GroupFooterBand4,
                        this.GroupFooterBand5,
                        this.FooterBand1,
                        this.GroupHeaderBand6,
                        this.GroupHeaderBand7,
                        this.DataBand4,
                        this.GroupFooterBand6,
                        this.GroupFooterBand7,
                        this.FooterBand2,
                        this.FooterBand3,
                        this.GroupHeaderBand10,
                        this.GroupHeaderBand11,
                        this.DataBand6,
                        this.GroupFooterBand10,
                        this.FooterBand4});
            this.GroupFooterBand3.Components.Clear();
            this.GroupFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text55,
                        this.Text56,
                        this.Text57});
            // DataBand5 holds the four per-row cells. Text132 sits at the left, before the
            // description, and the two amount cells sit at the right.
            this.DataBand5.Components.Clear();
            this.DataBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text127,
                        this.Text128,
                        this.Text129,
                        this.Text132});
            // GroupFooterBand8 holds the two rule segments as well as the subtotal texts. Removing
            // Text137 or Text138 from this list removes its part of the line.
            this.GroupFooterBand8.Components.Clear();
            this.GroupFooterBand8.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text133,
                        this.Text134,
                        this.Text135,
                        this.Text136,
                        this.Text137,
                        this.Text138});
            this.GroupFooterBand9.Components.Clear();
            this.GroupFooterBand9.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text139,
                        this.Text140,
                        this.Text141});
            // The summary band's two rule texts and three value texts must all be listed here.
            // Otherwise the grand totals print without their rule, or the rule prints without its
            // totals.
            this.ReportSummaryBand3.Components.Clear();
            this.ReportSummaryBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text92,
                        this.Text94,
                        this.Text95,
                        this.Text96,
                        this.Text93});
            this.Page4.Components.Clear();
            // Text157 sits directly on Page4 rather than inside a band, and it is listed first.
            // GroupFooterBand3 comes before GroupHeaderBand8 in this list. Band position in this
            // collection decides where each band falls in the render order.
            this.Page4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                        this.Text157,
                        this.GroupFooterBand3,
                        this.GroupHeaderBand8,
                        this.GroupHeaderBand9,
                        this.DataBand5,
                        this.GroupFooterBand8,
                        this.GroupFooterBand9,
                        this.ReportSummaryBand3});
            // The order of the pages in this collection is the order in which they print.
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                        this.Page1,
                        this.Page2,
                        this.Page3,
                        this.Page4});
            // These column names and types must match the stored procedure's result set exactly.
            // Text expressions bind to them by name. saldoMes and saldoAcumulado are decimal, so
            // the month and year-to-date sums keep their exact values without floating-point
            // rounding.
            this.sp_conEstadoResultadoDetallado.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                        new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("EERR", "EERR", "EERR", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("descripcionEERR", "descripcionEERR", "descripcionEERR", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("saldoMes", "saldoMes", "saldoMes", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("saldoAcumulado", "saldoAcumulado", "saldoAcumulado", typeof(decimal)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("cuentaER", "cuentaER", "cuentaER", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("descripcionER", "descripcionER", "descripcionER", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("codTipoTotal", "codTipoTotal", "codTipoTotal", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("descTipoTotal", "descTipoTotal", "descTipoTotal", typeof(string))});
            // The declared parameters are @mes, @periodo and @unegocio, and their values are
            // supplied when the command is built. A parameter that is missing or misspelled
            // against the procedure's signature makes the call fail at run time, not at load time.
            this.sp_conEstadoResultadoDetallado.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                        new Stimulsoft.Report.Dictionary.StiDataParameter("@mes", 8, 0),
                        new Stimulsoft.Report.Dictionary.StiDataParameter("@periodo", 8, 0),
                        new Stimulsoft.Report.Dictionary.StiDataParameter("@unegocio", 8, 0)});
            // A data source must be in DataSources before the report is compiled or rendered.
            // Otherwise, expressions that use its columns cannot be resolved.
            this.DataSources.Add(this.sp_conEstadoResultadoDetallado);
// StoredProcedure means the command text is run as a procedure name rather than as a SQL
// statement. The procedure's own parameters are passed through the Parameters collection.
this.sp_conEstadoResultadoDetallado.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // This source supplies the company registration fields shown in the page headers. The
            // declared types must match the procedure's output. For example, rutemp and rut_rep
            // are int while digemp and dv_rep are string, so any number and its check digit come
            // from separate columns and have to be joined in expressions.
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
                        new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("rut_firmante", "rut_firmante", "rut_firmante", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol_bol", "fecha_resol_bol", "fecha_resol_bol", typeof(System.DateTime)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol_bol", "numero_resol_bol", "numero_resol_bol", typeof(int)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_Acepta", "nombre_Acepta", "nombre_Acepta", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("pais", "pais", "pais", typeof(string)),
                        new Stimulsoft.Report.Dictionary.StiDataColumn("num_legal", "num_legal", "num_legal", typeof(string))});
            this.DataSources.Add(this.sp_Registro_Sel);
            // Data sources reach this database through its name, "Conexión". Renaming the database
            // entry breaks every source that refers to it.
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("Conexión", "Conexión", "Integrated Security=False;Data Source= db.example,47660\n;Initial Catalog=Contab_10", false));
// Connecting fires just before the source opens its connection. Building the SQL command here lets
// it use the parameter values that are current at render time, not the values present at design
// time.
this.sp_conEstadoResultadoDetallado.Connecting += new System.EventHandler(this.Getsp_conEstadoResultadoDetallado_SqlCommand);

// sp_Registro_Sel declares no parameters, so its command is built the same way but with no month,
// period or unit filter.
this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
        }
    }
}
