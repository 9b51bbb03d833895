using System.Resources;
using System.ComponentModel;
using System.Collections.Generic;
using System.Drawing;
using System;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report.Events;
using System.Resources;
using System.ComponentModel;
using System.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Base.Drawing;


namespace Reports
{
    public partial class Informe : Stimulsoft.Report.StiReport
	{
        /// <summary>
        /// This method is required to Stimulsoft Designer. Please, not change  it.
        /// </summary>
        public void InitializeComponent4()
        {
            //
            // Text61
            // 
            ((Stimulsoft.Report.Components.StiComponent)(this.Text61)).Enabled = false;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text61)).Guid = "1fa41d08c95347979cb0597fb00f7168";
            // Text61 is disabled above. It keeps its place in DataBand1 but is not printed. Its
            // alignment, number format and GetValue handler take effect only if Enabled is set
            // back to true.
            this.Text61.HorAlignment = ((Stimulsoft.Base.Drawing.StiTextHorAlignment)(2));
            ((Stimulsoft.Report.StiBase)(this.Text61)).Name = "Text61";
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text61)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text61__GetValue);
            // No other cell set up in this method is given this type value.
            this.Text61.Type = ((Stimulsoft.Report.Components.StiSystemTextType)(3));
            // No side is drawn. The color, width, style and brush are still set, so switching a
            // side on needs no further change.
            this.Text61.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            // With a transparent fill the cell paints nothing behind its text, and the band's
            // fill, if any, shows through.
            this.Text61.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // This is 7-point Arial, as in every other cell set up in this method.
            this.Text61.Font = new System.Drawing.Font("Arial", 7F);
            this.Text61.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text61)).Interaction = null;
            // Zero inner margins put the text against the cell edges, the same as the neighbouring
            // cells that share these margins.
            this.Text61.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text61.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // This is the same number format as every figure cell here, with 2 in the third
            // argument. Text69 and Text87 use 0 in that position and false in the seventh.
            this.Text61.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, true, " ");
            // All three flags are off, with zero angle and no trimming, as in every other cell
            // here. Keep them alike so that cells in the same column lay out their text the same
            // way.
            this.Text61.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // DataBand1
            // 
            this.DataBand1.DataRelationName = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.DataBand1)).Guid = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.DataBand1)).Interaction = null;
            // DataRelationName and MasterComponent are both null, so DataBand1 is not a detail of
            // another band. It runs through its data source on its own rather than once per master
            // row.
            this.DataBand1.MasterComponent = null;
            // 
            // GroupFooterBand4
            // 
            this.GroupFooterBand4 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand4)).CanShrink = true;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand4)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 8.1, 20.6, 0);
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand4)).Guid = "4343602cb22a4c88a3a8888378ead1d0";
            ((Stimulsoft.Report.StiBase)(this.GroupFooterBand4)).Name = "GroupFooterBand4";
            ((Stimulsoft.Report.Components.StiContainer)(this.GroupFooterBand4)).Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ((Stimulsoft.Report.Components.StiContainer)(this.GroupFooterBand4)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand4)).Interaction = null;
            // 
            // GroupFooterBand2
            // 
            this.GroupFooterBand2 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand2)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 8.9, 20.6, 0.6);
            ((Stimulsoft.Report.StiBase)(this.GroupFooterBand2)).Name = "GroupFooterBand2";
            ((Stimulsoft.Report.Components.StiContainer)(this.GroupFooterBand2)).Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ((Stimulsoft.Report.Components.StiContainer)(this.GroupFooterBand2)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // 
            // Text69
            // 
            this.Text69 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(this.Text69)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.09, 20.6, 0.4);
            ((Stimulsoft.Report.Components.StiComponent)(this.Text69)).Guid = "9b6f10874a8440c6b3f6d12c3f9e098a";
            ((Stimulsoft.Report.StiBase)(this.Text69)).Name = "Text69";
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text69)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text69__GetValue);
            this.Text69.Type = ((Stimulsoft.Report.Components.StiSystemTextType)(2));
            // The cell starts 0.09 into the 0.6-high GroupFooterBand2 and is 0.4 high. It ends at
            // 0.49 and leaves 0.11 free below, so from this top it can grow by at most 0.11 before
            // reaching past the band.
            this.Text69.VertAlignment = ((Stimulsoft.Base.Drawing.StiVertAlignment)(1));
            // Only Text69 and Text87 draw a top line. Each spans the full 20.6 width, so the line
            // runs across the whole band along the top of its row.
            this.Text69.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.Top, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text69.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text69.Font = new System.Drawing.Font("Arial", 7F);
            this.Text69.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text69)).Interaction = null;
            this.Text69.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text69.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // The third argument is 0 here, where the figure cells in this band use 2. The seventh
            // argument is also false, where they use true.
            this.Text69.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text69.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text67
            // 
            this.Text67 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(this.Text67)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.4, 0.09, 2.6, 0.4);
            ((Stimulsoft.Report.Components.StiComponent)(this.Text67)).Guid = "daebfcc6a61d447bb64d01fbb9164881";
            // Text66, Text67 and Text68 stand at x = 12.8, 15.4 and 18, each 2.6 wide. Since 12.8
            // + 3 × 2.6 = 20.6, the last column ends exactly at the band's right edge. Widening or
            // moving one column means shifting the others to stay inside 20.6.
            this.Text67.HorAlignment = ((Stimulsoft.Base.Drawing.StiTextHorAlignment)(2));
            ((Stimulsoft.Report.StiBase)(this.Text67)).Name = "Text67";
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text67)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text67__GetValue);
            this.Text67.Type = ((Stimulsoft.Report.Components.StiSystemTextType)(0));
            // The vertical alignment matches Text69 and the other figure cells. All of them start
            // at 0.09 and are 0.4 high, so their text sits on one line.
            this.Text67.VertAlignment = ((Stimulsoft.Base.Drawing.StiVertAlignment)(1));
            this.Text67.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text67.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text67.Font = new System.Drawing.Font("Arial", 7F);
            this.Text67.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text67)).Interaction = null;
            this.Text67.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text67.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text67.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, true, " ");
            this.Text67.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text68
            // 
            this.Text68 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(this.Text68)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(18, 0.09, 2.6, 0.4);
            ((Stimulsoft.Report.Components.StiComponent)(this.Text68)).Guid = "c72ce797485b4a62bb2c86ad4f4cb3e8";
            this.Text68.HorAlignment = ((Stimulsoft.Base.Drawing.StiTextHorAlignment)(2));
            ((Stimulsoft.Report.StiBase)(this.Text68)).Name = "Text68";
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text68)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text68__GetValue);
            // Text68 and Text86 each read two aggregate slots. They share this type value with the
            // full-width cells Text69 and Text87. The cells that read one slot (Text66, Text67,
            // Text84, Text85) use the other value.
            this.Text68.Type = ((Stimulsoft.Report.Components.StiSystemTextType)(2));
            this.Text68.VertAlignment = ((Stimulsoft.Base.Drawing.StiVertAlignment)(1));
            this.Text68.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text68.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text68.Font = new System.Drawing.Font("Arial", 7F);
            this.Text68.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text68)).Interaction = null;
            this.Text68.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text68.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text68.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, true, " ");
            this.Text68.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text66
            // 
            this.Text66 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(this.Text66)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0.09, 2.6, 0.4);
            ((Stimulsoft.Report.Components.StiComponent)(this.Text66)).Guid = "6e62e18f4bb7454a95ddcedf1114052e";
            this.Text66.HorAlignment = ((Stimulsoft.Base.Drawing.StiTextHorAlignment)(2));
            ((Stimulsoft.Report.StiBase)(this.Text66)).Name = "Text66";
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text66)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text66__GetValue);
            this.Text66.Type = ((Stimulsoft.Report.Components.StiSystemTextType)(0));
            this.Text66.VertAlignment = ((Stimulsoft.Base.Drawing.StiVertAlignment)(1));
            this.Text66.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text66.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text66.Font = new System.Drawing.Font("Arial", 7F);
            this.Text66.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text66)).Interaction = null;
            this.Text66.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text66.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text66.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, true, " ");
            this.Text66.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand2.Guid = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand2)).Interaction = null;
            // 
            // FooterBand2
            // 
            this.FooterBand2 = new Stimulsoft.Report.Components.StiFooterBand();
            ((Stimulsoft.Report.Components.StiComponent)(this.FooterBand2)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 10.3, 20.6, 0.8);
            ((Stimulsoft.Report.Components.StiComponent)(this.FooterBand2)).Guid = "2387188741d246a6a99dcf888e01a0e1";
            ((Stimulsoft.Report.StiBase)(this.FooterBand2)).Name = "FooterBand2";
            ((Stimulsoft.Report.Components.StiContainer)(this.FooterBand2)).Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            ((Stimulsoft.Report.Components.StiContainer)(this.FooterBand2)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // 
            // Text87
            // 
            this.Text87 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(this.Text87)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.2, 20.6, 0.4);
            ((Stimulsoft.Report.Components.StiComponent)(this.Text87)).Guid = "21f48677e8244fb58d819542b009e8e4";
            ((Stimulsoft.Report.StiBase)(this.Text87)).Name = "Text87";
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text87)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text87__GetValue);
            this.Text87.Type = ((Stimulsoft.Report.Components.StiSystemTextType)(2));
            // In the 0.8-high FooterBand2 this row runs from 0.2 to 0.6, leaving 0.2 free below.
            // The figure cells share the same top and height, so the whole row moves together.
            this.Text87.VertAlignment = ((Stimulsoft.Base.Drawing.StiVertAlignment)(1));
            this.Text87.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.Top, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text87.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text87.Font = new System.Drawing.Font("Arial", 7F);
            this.Text87.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text87)).Interaction = null;
            this.Text87.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text87.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text87.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text87.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text85
            // 
            this.Text85 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(this.Text85)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.4, 0.2, 2.6, 0.4);
            ((Stimulsoft.Report.Components.StiComponent)(this.Text85)).Guid = "59f3149189eb45fb923d8feae2b08d72";
            // Text84, Text85 and Text86 repeat the x positions and widths of Text66, Text67 and
            // Text68. The grand totals therefore print in the same columns as the group subtotals,
            // so change both sets together.
            this.Text85.HorAlignment = ((Stimulsoft.Base.Drawing.StiTextHorAlignment)(2));
            ((Stimulsoft.Report.StiBase)(this.Text85)).Name = "Text85";
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text85)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text85__GetValue);
            this.Text85.Type = ((Stimulsoft.Report.Components.StiSystemTextType)(0));
            this.Text85.VertAlignment = ((Stimulsoft.Base.Drawing.StiVertAlignment)(1));
            this.Text85.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text85.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text85.Font = new System.Drawing.Font("Arial", 7F);
            this.Text85.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text85)).Interaction = null;
            this.Text85.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text85.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text85.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, true, " ");
            this.Text85.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text86
            // 
            this.Text86 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(this.Text86)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(18, 0.2, 2.6, 0.4);
            ((Stimulsoft.Report.Components.StiComponent)(this.Text86)).Guid = "95dd31060be84cd989c076332f52d799";
            this.Text86.HorAlignment = ((Stimulsoft.Base.Drawing.StiTextHorAlignment)(2));
            ((Stimulsoft.Report.StiBase)(this.Text86)).Name = "Text86";
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text86)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text86__GetValue);
            this.Text86.Type = ((Stimulsoft.Report.Components.StiSystemTextType)(2));
            this.Text86.VertAlignment = ((Stimulsoft.Base.Drawing.StiVertAlignment)(1));
            this.Text86.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text86.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text86.Font = new System.Drawing.Font("Arial", 7F);
            this.Text86.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text86)).Interaction = null;
            this.Text86.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text86.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text86.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, true, " ");
            this.Text86.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // Text84
            // 
            this.Text84 = new Stimulsoft.Report.Components.StiText();
            ((Stimulsoft.Report.Components.StiComponent)(this.Text84)).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.8, 0.2, 2.6, 0.4);
            ((Stimulsoft.Report.Components.StiComponent)(this.Text84)).Guid = "d09847781fba47f1b6eb001714446277";
            this.Text84.HorAlignment = ((Stimulsoft.Base.Drawing.StiTextHorAlignment)(2));
            ((Stimulsoft.Report.StiBase)(this.Text84)).Name = "Text84";
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text84)).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text84__GetValue);
            this.Text84.Type = ((Stimulsoft.Report.Components.StiSystemTextType)(0));
            this.Text84.VertAlignment = ((Stimulsoft.Base.Drawing.StiVertAlignment)(1));
            this.Text84.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text84.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text84.Font = new System.Drawing.Font("Arial", 7F);
            this.Text84.Indicator = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text84)).Interaction = null;
            this.Text84.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text84.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text84.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 2, ".", 3, true, true, " ");
            this.Text84.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            ((Stimulsoft.Report.Components.StiComponent)(this.FooterBand2)).Interaction = null;
            this.PorCuenta.ExcelSheetValue = null;
            ((Stimulsoft.Report.Components.StiComponent)(this.PorCuenta)).Interaction = null;
            // Margins are 0.5 on every side, so the usable width is the page width less 1.0. The
            // 20.6-wide bands on this page have to fit inside that.
            this.PorCuenta.Margins = new Stimulsoft.Report.Components.StiMargins(0.5, 0.5, 0.5, 0.5);
            // 
            // PorCuenta_Watermark
            // 
            this.PorCuenta_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            // The 100-point font applies to the watermark's text, which is why font and brush are
            // set even with no image.
            this.PorCuenta_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            // The watermark has no picture, only whatever text it is given.
            this.PorCuenta_Watermark.Image = null;
            // Alpha 50 out of 255 gives black at about 20% opacity (50 / 255 ≈ 0.196), so the
            // watermark is drawn faintly under the page content.
            this.PorCuenta_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(50)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0))))));
            // A new StiPrinterSettings object is assigned on the next line, so printing starts
            // from its defaults rather than from any earlier settings object.
            this.Informe_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
            this.PrinterSettings = this.Informe_PrinterSettings;
            ((Stimulsoft.Report.Components.StiComponent)(this.PorAnalisis)).Report = this;
            // PorAnalisis is attached to the report above before its watermark and bands are
            // assigned. PorUnidad and PorCuenta follow the same order.
            this.PorAnalisis.Watermark = this.PorAnalisis_Watermark;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageHeaderBand3)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageHeaderBand3)).Parent = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text91)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text91)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text92)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text92)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text93)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text93)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text94)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text94)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text95)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text95)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text96)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text96)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text97)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text97)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text98)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text98)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text99)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text99)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text100)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text100)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text101)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text101)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text102)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text102)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text103)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text103)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text104)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text104)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text105)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text105)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text106)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text106)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text107)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text107)).Parent = this.PageHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageFooterBand3)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageFooterBand3)).Parent = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text110)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text110)).Parent = this.PageFooterBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text111)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text111)).Parent = this.PageFooterBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand5)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand5)).Parent = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text112)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text112)).Parent = this.GroupHeaderBand5;
            ((Stimulsoft.Report.Components.StiComponent)(this.HeaderBand3)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.HeaderBand3)).Parent = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text113)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text113)).Parent = this.HeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text114)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text114)).Parent = this.HeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text115)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text115)).Parent = this.HeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text116)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text116)).Parent = this.HeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand6)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand6)).Parent = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text117)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text117)).Parent = this.GroupHeaderBand6;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text118)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text118)).Parent = this.GroupHeaderBand6;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text119)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text119)).Parent = this.GroupHeaderBand6;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text120)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text120)).Parent = this.GroupHeaderBand6;
            ((Stimulsoft.Report.Components.StiComponent)(this.DataBand2)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.DataBand2)).Parent = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text121)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text121)).Parent = this.DataBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text122)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text122)).Parent = this.DataBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text123)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text123)).Parent = this.DataBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text124)).Interaction = this.Text124_Interaction;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text124)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text124)).Parent = this.DataBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text125)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text125)).Parent = this.DataBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text126)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text126)).Parent = this.DataBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text127)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text127)).Parent = this.DataBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text128)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text128)).Parent = this.DataBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text129)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text129)).Parent = this.DataBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand6)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand6)).Parent = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text130)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text130)).Parent = this.GroupFooterBand6;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text131)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text131)).Parent = this.GroupFooterBand6;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text132)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text132)).Parent = this.GroupFooterBand6;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text133)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text133)).Parent = this.GroupFooterBand6;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text134)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text134)).Parent = this.GroupFooterBand6;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text135)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text135)).Parent = this.GroupFooterBand6;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand5)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand5)).Parent = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.FooterBand3)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.FooterBand3)).Parent = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text136)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text136)).Parent = this.FooterBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text137)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text137)).Parent = this.FooterBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text138)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text138)).Parent = this.FooterBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text139)).Page = this.PorAnalisis;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text139)).Parent = this.FooterBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.PorUnidad)).Report = this;
            this.PorUnidad.Watermark = this.PorUnidad_Watermark;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageHeaderBand1)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageHeaderBand1)).Parent = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text1)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text1)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text4)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text4)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text5)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text5)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text6)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text6)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text7)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text7)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text22)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text22)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text23)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text23)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text27)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text27)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text35)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text35)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text36)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text36)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text37)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text37)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text73)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text73)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text82)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text82)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text83)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text83)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text108)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text108)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text109)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text109)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text2)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text2)).Parent = this.PageHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageFooterBand2)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageFooterBand2)).Parent = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text49)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text49)).Parent = this.PageFooterBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text50)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text50)).Parent = this.PageFooterBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand1)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand1)).Parent = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text26)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text26)).Parent = this.GroupHeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.HeaderBand1)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.HeaderBand1)).Parent = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text14)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text14)).Parent = this.HeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text20)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text20)).Parent = this.HeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text24)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text24)).Parent = this.HeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text13)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text13)).Parent = this.HeaderBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand3)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand3)).Parent = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text74)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text74)).Parent = this.GroupHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text9)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text9)).Parent = this.GroupHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text71)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text71)).Parent = this.GroupHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text72)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text72)).Parent = this.GroupHeaderBand3;
            ((Stimulsoft.Report.Components.StiComponent)(this.Datasp_conAnalisisCtaCte)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Datasp_conAnalisisCtaCte)).Parent = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text21)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text21)).Parent = this.Datasp_conAnalisisCtaCte;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text25)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text25)).Parent = this.Datasp_conAnalisisCtaCte;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text52)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text52)).Parent = this.Datasp_conAnalisisCtaCte;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text54)).Interaction = this.Text54_Interaction;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text54)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text54)).Parent = this.Datasp_conAnalisisCtaCte;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text75)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text75)).Parent = this.Datasp_conAnalisisCtaCte;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text80)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text80)).Parent = this.Datasp_conAnalisisCtaCte;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text81)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text81)).Parent = this.Datasp_conAnalisisCtaCte;
            ((Stimulsoft.Report.Components.StiComponent)(this.Datasp_conAnalisisCtaCte_debe)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Datasp_conAnalisisCtaCte_debe)).Parent = this.Datasp_conAnalisisCtaCte;
            ((Stimulsoft.Report.Components.StiComponent)(this.Datasp_conAnalisisCtaCte_haber)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Datasp_conAnalisisCtaCte_haber)).Parent = this.Datasp_conAnalisisCtaCte;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand3)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand3)).Parent = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand1)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand1)).Parent = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text34)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text34)).Parent = this.GroupFooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text33)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text33)).Parent = this.GroupFooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text31)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text31)).Parent = this.GroupFooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text32)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text32)).Parent = this.GroupFooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text3)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text3)).Parent = this.GroupFooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text19)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text19)).Parent = this.GroupFooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.FooterBand1)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.FooterBand1)).Parent = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text79)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text79)).Parent = this.FooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text77)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text77)).Parent = this.FooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text78)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text78)).Parent = this.FooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text76)).Page = this.PorUnidad;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text76)).Parent = this.FooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.PorCuenta)).Report = this;
            // PorCuenta_Watermark was built above with its font, empty image and translucent
            // brush, so the page receives it fully set up.
            this.PorCuenta.Watermark = this.PorCuenta_Watermark;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageHeaderBand2)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageHeaderBand2)).Parent = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text8)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text8)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text28)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text28)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text29)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text29)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text30)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text30)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text38)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text38)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text39)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text39)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text40)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text40)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text41)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text41)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text42)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text42)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text43)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text43)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text44)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text44)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text45)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text45)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text46)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text46)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text88)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text88)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text89)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text89)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text90)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text90)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text17)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text17)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text18)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text18)).Parent = this.PageHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageFooterBand1)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.PageFooterBand1)).Parent = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text15)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text15)).Parent = this.PageFooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text48)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text48)).Parent = this.PageFooterBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand2)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand2)).Parent = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text47)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text47)).Parent = this.GroupHeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.HeaderBand2)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.HeaderBand2)).Parent = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text55)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text55)).Parent = this.HeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text56)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text56)).Parent = this.HeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text51)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text51)).Parent = this.HeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text53)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text53)).Parent = this.HeaderBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand4)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupHeaderBand4)).Parent = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text11)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text11)).Parent = this.GroupHeaderBand4;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text12)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text12)).Parent = this.GroupHeaderBand4;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text16)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text16)).Parent = this.GroupHeaderBand4;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text10)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text10)).Parent = this.GroupHeaderBand4;
            ((Stimulsoft.Report.Components.StiComponent)(this.DataBand1)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.DataBand1)).Parent = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text57)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text57)).Parent = this.DataBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text58)).Interaction = this.Text58_Interaction;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text58)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text58)).Parent = this.DataBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text59)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text59)).Parent = this.DataBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text60)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text60)).Parent = this.DataBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text62)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text62)).Parent = this.DataBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text63)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text63)).Parent = this.DataBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text64)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text64)).Parent = this.DataBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text65)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text65)).Parent = this.DataBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text70)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text70)).Parent = this.DataBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text61)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text61)).Parent = this.DataBand1;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand4)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand4)).Parent = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand2)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.GroupFooterBand2)).Parent = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text69)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text69)).Parent = this.GroupFooterBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text67)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text67)).Parent = this.GroupFooterBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text68)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text68)).Parent = this.GroupFooterBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text66)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text66)).Parent = this.GroupFooterBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.FooterBand2)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.FooterBand2)).Parent = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text87)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text87)).Parent = this.FooterBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text85)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text85)).Parent = this.FooterBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text86)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text86)).Parent = this.FooterBand2;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text84)).Page = this.PorCuenta;
            ((Stimulsoft.Report.Components.StiComponent)(this.Text84)).Parent = this.FooterBand2;

            // 
            // Informe
            // 
            this.GroupHeaderBand6.BeginRender += new System.EventHandler(this.GroupHeaderBand6__BeginRender);
            // Every group header and data band on the three pages gets BeginRender, EndRender and
            // Rendering handlers. The one exception is GroupHeaderBand5, which gets Rendering
            // only.
            this.DataBand2.BeginRender += new System.EventHandler(this.DataBand2__BeginRender);
            this.GroupHeaderBand3.BeginRender += new System.EventHandler(this.GroupHeaderBand3__BeginRender);
            this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            // Datasp_conAnalisisCtaCte is PorUnidad's data band, in the place DataBand2 and
            // DataBand1 hold on the other two pages.
            this.Datasp_conAnalisisCtaCte.BeginRender += new System.EventHandler(this.Datasp_conAnalisisCtaCte__BeginRender);
            this.GroupHeaderBand4.BeginRender += new System.EventHandler(this.GroupHeaderBand4__BeginRender);
            this.GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
            this.DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
            // EndRender handlers are attached in the same band order as the BeginRender handlers,
            // one per band.
            this.GroupHeaderBand6.EndRender += new System.EventHandler(this.GroupHeaderBand6__EndRender);
            this.DataBand2.EndRender += new System.EventHandler(this.DataBand2__EndRender);
            this.GroupHeaderBand3.EndRender += new System.EventHandler(this.GroupHeaderBand3__EndRender);
            this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            this.Datasp_conAnalisisCtaCte.EndRender += new System.EventHandler(this.Datasp_conAnalisisCtaCte__EndRender);
            this.GroupHeaderBand4.EndRender += new System.EventHandler(this.GroupHeaderBand4__EndRender);
            this.GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
            this.DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
            this.GroupHeaderBand6.Rendering += new System.EventHandler(this.GroupHeaderBand6__Rendering);
            // GroupHeaderBand1 and GroupHeaderBand2 each hold one cell and no aggregate slot, yet
            // they get all three handlers. GroupHeaderBand5, in the same place on PorAnalisis,
            // gets only this one.
            this.GroupHeaderBand5.Rendering += new System.EventHandler(this.GroupHeaderBand5__Rendering);
            this.DataBand2.Rendering += new System.EventHandler(this.DataBand2__Rendering);
            this.GroupHeaderBand3.Rendering += new System.EventHandler(this.GroupHeaderBand3__Rendering);
            this.GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
            this.Datasp_conAnalisisCtaCte.Rendering += new System.EventHandler(this.Datasp_conAnalisisCtaCte__Rendering);
            this.GroupHeaderBand4.Rendering += new System.EventHandler(this.GroupHeaderBand4__Rendering);
            this.GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
            this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            // This handler is on the report itself. It runs once all three pages have finished
            // rendering, after every band event above.
            this.EndRender += new System.EventHandler(this.InformeWordsToEnd__EndRender);
            // Thirty-six aggregate slots, twelve per page, listed page by page in the same order
            // as the Pages list below: PorAnalisis, then PorUnidad, then PorCuenta. Each page has
            // three bands that hold totals: a group header, a group footer and a footer. In each
            // of those bands one cell takes two slots (Sum1 and Sum2) and two cells take one each.
            // That gives 2 + 1 + 1 = 4 slots per band, 3 × 4 = 12 per page and 3 × 12 = 36 in all.
            object[] InformeCalculatedValues = {
																this.Text117_Sum1,
																this.Text117_Sum2,
																this.Text131_Sum1,
																this.Text131_Sum2,
																this.Text132_Sum,
																this.Text133_Sum,
																this.Text137_Sum,
																this.Text119_Sum,
																this.Text120_Sum,
																this.Text138_Sum1,
																this.Text138_Sum2,
																this.Text139_Sum,
																this.Text74_Sum1,
																this.Text74_Sum2,
																this.Text71_Sum,
																this.Text72_Sum,
																this.Text33_Sum1,
																this.Text33_Sum2,
																this.Text31_Sum,
																this.Text32_Sum,
																this.Text77_Sum,
																this.Text78_Sum1,
																this.Text78_Sum2,
																this.Text76_Sum,
																this.Text11_Sum,
																this.Text12_Sum1,
																this.Text12_Sum2,
																this.Text10_Sum,
																this.Text67_Sum,
																this.Text68_Sum1,
																this.Text68_Sum2,
																this.Text66_Sum,
																this.Text85_Sum,
																this.Text86_Sum1,
																this.Text86_Sum2,
																this.Text84_Sum};
            // This assignment replaces whatever AggregateFunctions held before rather than
            // appending to it.
            this.AggregateFunctions = InformeCalculatedValues;
            // Each Components collection is cleared before AddRange. If this method runs again,
            // the children are replaced instead of being added a second time.
            this.PageHeaderBand3.Components.Clear();
            this.PageHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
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
																				this.Text107});
            this.PageFooterBand3.Components.Clear();
            this.PageFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																				this.Text110,
																				this.Text111});
            this.GroupHeaderBand5.Components.Clear();
            this.GroupHeaderBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			   this.Text112});
            this.HeaderBand3.Components.Clear();
            this.HeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text113,
																			  this.Text114,
																			  this.Text115,
																			  this.Text116});
            this.GroupHeaderBand6.Components.Clear();
            // Text118 is the one cell in this header with no aggregate slot. Text9 in
            // GroupHeaderBand3 and Text16 in GroupHeaderBand4 hold the same place on the other two
            // pages.
            this.GroupHeaderBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			   this.Text117,
																			   this.Text118,
																			   this.Text119,
																			   this.Text120});
            this.DataBand2.Components.Clear();
            // DataBand2 has nine cells, the same count as Datasp_conAnalisisCtaCte on PorUnidad.
            this.DataBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																		   this.Text121,
																		   this.Text122,
																		   this.Text123,
																		   this.Text124,
																		   this.Text125,
																		   this.Text126,
																		   this.Text127,
																		   this.Text128,
																		   this.Text129});
            this.GroupFooterBand6.Components.Clear();
            this.GroupFooterBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			   this.Text130,
																			   this.Text131,
																			   this.Text132,
																			   this.Text133,
																			   this.Text134,
																			   this.Text135});
            this.FooterBand3.Components.Clear();
            this.FooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text136,
																			  this.Text137,
																			  this.Text138,
																			  this.Text139});
            this.PorAnalisis.Components.Clear();
            // The order of bands in this list sets how the page nests. The group headers before
            // DataBand2 open outer to inner, GroupHeaderBand5 and then GroupHeaderBand6. The
            // footers after it close inner to outer, GroupFooterBand6 and then GroupFooterBand5.
            // Swapping the two footers pairs each with the other group's header.
            this.PorAnalisis.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																		 this.PageHeaderBand3,
																		 this.PageFooterBand3,
																		 this.GroupHeaderBand5,
																		 this.HeaderBand3,
																		 this.GroupHeaderBand6,
																		 this.DataBand2,
																		 this.GroupFooterBand6,
																		 this.GroupFooterBand5,
																		 this.FooterBand3});
            this.PageHeaderBand1.Components.Clear();
            this.PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text1,
																			  this.Text4,
																			  this.Text5,
																			  this.Text6,
																			  this.Text7,
																			  this.Text22,
																			  this.Text23,
																			  this.Text27,
																			  this.Text35,
																			  this.Text36,
																			  this.Text37,
																			  this.Text73,
																			  this.Text82,
																			  this.Text83,
																			  this.Text108,
																			  this.Text109,
																			  this.Text2});
            this.PageFooterBand2.Components.Clear();
            this.PageFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text49,
																			  this.Text50});
            this.GroupHeaderBand1.Components.Clear();
            this.GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text26});
            this.HeaderBand1.Components.Clear();
            this.HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			 this.Text14,
																			 this.Text20,
																			 this.Text24,
																			 this.Text13});
            this.GroupHeaderBand3.Components.Clear();
            this.GroupHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text74,
																			  this.Text9,
																			  this.Text71,
																			  this.Text72});
            this.Datasp_conAnalisisCtaCte.Components.Clear();
            this.Datasp_conAnalisisCtaCte.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																					  this.Text21,
																					  this.Text25,
																					  this.Text52,
																					  this.Text54,
																					  this.Text75,
																					  this.Text80,
																					  this.Text81,
																					  this.Datasp_conAnalisisCtaCte_debe,
																					  this.Datasp_conAnalisisCtaCte_haber});
            this.GroupFooterBand1.Components.Clear();
            this.GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text34,
																			  this.Text33,
																			  this.Text31,
																			  this.Text32,
																			  this.Text3,
																			  this.Text19});
            this.FooterBand1.Components.Clear();
            this.FooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			 this.Text79,
																			 this.Text77,
																			 this.Text78,
																			 this.Text76});
            this.PorUnidad.Components.Clear();
            // This page nests the same way as PorAnalisis. GroupHeaderBand1 is the outer group and
            // GroupHeaderBand3 the inner. GroupFooterBand3 and then GroupFooterBand1 close them.
            // The totals sit in the inner header and the outer footer.
            this.PorUnidad.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																		   this.PageHeaderBand1,
																		   this.PageFooterBand2,
																		   this.GroupHeaderBand1,
																		   this.HeaderBand1,
																		   this.GroupHeaderBand3,
																		   this.Datasp_conAnalisisCtaCte,
																		   this.GroupFooterBand3,
																		   this.GroupFooterBand1,
																		   this.FooterBand1});
            this.PageHeaderBand2.Components.Clear();
            this.PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text8,
																			  this.Text28,
																			  this.Text29,
																			  this.Text30,
																			  this.Text38,
																			  this.Text39,
																			  this.Text40,
																			  this.Text41,
																			  this.Text42,
																			  this.Text43,
																			  this.Text44,
																			  this.Text45,
																			  this.Text46,
																			  this.Text88,
																			  this.Text89,
																			  this.Text90,
																			  this.Text17,
																			  this.Text18});
            this.PageFooterBand1.Components.Clear();
            this.PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text15,
																			  this.Text48});
            this.GroupHeaderBand2.Components.Clear();
            this.GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text47});
            this.HeaderBand2.Components.Clear();
            this.HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			 this.Text55,
																			 this.Text56,
																			 this.Text51,
																			 this.Text53});
            this.GroupHeaderBand4.Components.Clear();
            this.GroupHeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text11,
																			  this.Text12,
																			  this.Text16,
																			  this.Text10});
            this.DataBand1.Components.Clear();
            // Text61 is last in this list and is disabled, so DataBand1 prints nine of its ten
            // cells.
            this.DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																		   this.Text57,
																		   this.Text58,
																		   this.Text59,
																		   this.Text60,
																		   this.Text62,
																		   this.Text63,
																		   this.Text64,
																		   this.Text65,
																		   this.Text70,
																		   this.Text61});
            this.GroupFooterBand2.Components.Clear();
            // Text69 comes first and spans the full 20.6 width beneath the three figure cells.
            // Components added later draw over earlier ones, so the figures stay on top of Text69.
            // Moving Text69 to the end of this list would put it over them.
            this.GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			  this.Text69,
																			  this.Text67,
																			  this.Text68,
																			  this.Text66});
            this.FooterBand2.Components.Clear();
            // This follows the same order as GroupFooterBand2. Text87 goes first, under Text84,
            // Text85 and Text86, which share its row.
            this.FooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																			 this.Text87,
																			 this.Text85,
																			 this.Text86,
																			 this.Text84});
            this.PorCuenta.Components.Clear();
            // GroupHeaderBand2 is the outer group and GroupHeaderBand4 the inner. GroupFooterBand4
            // and then GroupFooterBand2 close them. GroupFooterBand4 holds no cells and is zero
            // high with CanShrink set, but it keeps its place in this list so that
            // GroupFooterBand2 stays paired with the outer header.
            this.PorCuenta.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
																		   this.PageHeaderBand2,
																		   this.PageFooterBand1,
																		   this.GroupHeaderBand2,
																		   this.HeaderBand2,
																		   this.GroupHeaderBand4,
																		   this.DataBand1,
																		   this.GroupFooterBand4,
																		   this.GroupFooterBand2,
																		   this.FooterBand2});
            this.Pages.Clear();
            // Page order sets output order: PorAnalisis first, then PorUnidad, then PorCuenta. The
            // aggregate list above follows the same order.
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
															   this.PorAnalisis,
															   this.PorUnidad,
															   this.PorCuenta});
            // 
            // sp_Registro_Sel
            // 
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
            // The columns are declared before the source is added to DataSources, so it enters the
            // dictionary with its full column set.
            this.DataSources.Add(this.sp_Registro_Sel);

            // 
            // sp_conAnalisisUnidad
            // 
            this.sp_conAnalisisUnidad.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("TipoComprobante", "TipoComprobante", "TipoComprobante", typeof(string)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(long)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(int)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("NombreCuenta", "NombreCuenta", "NombreCuenta", typeof(string)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("clasificacion", "clasificacion", "clasificacion", typeof(int)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("fecha", "fecha", "fecha", typeof(System.DateTime)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("debe", "debe", "debe", typeof(decimal)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("haber", "haber", "haber", typeof(decimal)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", typeof(string)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("ctacte", "ctacte", "ctacte", typeof(int)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_docto", "tipo_docto", "tipo_docto", typeof(int)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("num_docto", "num_docto", "num_docto", typeof(long)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("vencimiento", "vencimiento", "vencimiento", typeof(System.DateTime)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("uni_negocio", "uni_negocio", "uni_negocio", typeof(int)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("UnidadNegocio", "UnidadNegocio", "UnidadNegocio", typeof(string)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("tipoAnalisis", "tipoAnalisis", "tipoAnalisis", typeof(int)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("analisis", "analisis", "analisis", typeof(int)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("DescripAnalisis", "DescripAnalisis", "DescripAnalisis", typeof(string)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("Expr1", "Expr1", "Expr1", typeof(int)),
																		  new Stimulsoft.Report.Dictionary.StiDataColumn("codigoAnalisis", "codigoAnalisis", "codigoAnalisis", typeof(int))});
            // Six parameters in three pairs: @fecini/@fecfin, @uninegini/@uninegfin and
            // @ctaini/@ctafin. Only @ctaini and @ctafin carry a size, 10. The other four carry 0.
            this.sp_conAnalisisUnidad.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
																	  new Stimulsoft.Report.Dictionary.StiDataParameter("@fecini", 31, 0),
																	  new Stimulsoft.Report.Dictionary.StiDataParameter("@fecfin", 31, 0),
																	  new Stimulsoft.Report.Dictionary.StiDataParameter("@uninegini", 8, 0),
																	  new Stimulsoft.Report.Dictionary.StiDataParameter("@uninegfin", 8, 0),
																	  new Stimulsoft.Report.Dictionary.StiDataParameter("@ctaini", 22, 10),
																	  new Stimulsoft.Report.Dictionary.StiDataParameter("@ctafin", 22, 10)});
            this.DataSources.Add(this.sp_conAnalisisUnidad);
            // With this type, the source is run as a stored procedure that takes the parameters
            // above, not as a SQL statement.
            this.sp_conAnalisisUnidad.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // This registers the SQL Server connection in the report dictionary under the name
            // given as its first two arguments. The Connecting handlers attached next run when
            // each data source opens.
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPeldarexAlremex", "ConexiónPeldarexAlremex", "Integrated Security=False;Data Source=sqlserver.example,49172;Initial Catalog=" +
						"PELDAREX_00000000;Persist Security Info=True", false));
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_Registro_Sel)).Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            ((Stimulsoft.Report.Dictionary.StiDataSource)(this.sp_conAnalisisUnidad)).Connecting += new System.EventHandler(this.Getsp_conAnalisisUnidad_SqlCommand);
        }
    }
}
