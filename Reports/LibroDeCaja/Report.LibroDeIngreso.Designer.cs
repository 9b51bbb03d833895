using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Events;
using Stimulsoft.Report.Components.TextFormats;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Continues the designer-style setup of this report. It configures several components that
        /// must already be assigned before it runs, such as TOTAL_INGRESOS, FooterBand2 and Page1;
        /// otherwise the first member access here throws NullReferenceException. It ends by handing
        /// off to InitializeComponent3, so the statements are one ordered sequence split across
        /// methods.
        /// </summary>
        public void InitializeComponent2()
        {

            #region TOTAL_INGRESOS.Events

            // Attaching GetValue before setting properties is harmless, because the handler only
            // runs while the report renders, never during this setup.
            TOTAL_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.TOTAL_INGRESOS__GetValue);

            #endregion TOTAL_INGRESOS.Events

            #region TOTAL_INGRESOS

            // TOTAL_INGRESOS, TOTAL_EGRESOS and RESULTADOS sit side by side at X 15.6, 19.6 and
            // 23.6, each 4 wide. The last one ends at 23.6 + 4 = 27.6, the right edge used by the
            // full-width lines and headers. Widening one of them means shifting the ones to its
            // right.
            this.TOTAL_INGRESOS.ClientRectangle = new RectangleD(15.6, 1.8, 4, 0.6);
            this.TOTAL_INGRESOS.Guid = "d2767190918f4bdfba1835909cf39ebf";
            this.TOTAL_INGRESOS.HorAlignment = StiTextHorAlignment.Right;
            this.TOTAL_INGRESOS.Name = "TOTAL_INGRESOS";
            // As an Expression text, the displayed value comes from the GetValue handler wired
            // above. The number format below is applied to whatever that handler returns.
            this.TOTAL_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.TOTAL_INGRESOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.TOTAL_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.TOTAL_INGRESOS.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.TOTAL_INGRESOS.Indicator = null;
            this.TOTAL_INGRESOS.Interaction = null;
            this.TOTAL_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.TOTAL_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            // The arguments set comma as the decimal separator, 0 decimal digits, dot as the group
            // separator in groups of 3, grouping on and local settings off. A null value shows as
            // a single space. For example, 1234567 prints as "1.234.567". The same format is
            // repeated on every amount and count field, so totals and row amounts line up
            // visually.
            this.TOTAL_INGRESOS.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.TOTAL_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion TOTAL_INGRESOS

            // Unlike TOTAL_INGRESOS, this text is created here. It shares the same row (Y 1.8,
            // height 0.6) and font, so the three totals read as one line.
            this.TOTAL_EGRESOS = new Stimulsoft.Report.Components.StiText();

            #region TOTAL_EGRESOS.Events

            TOTAL_EGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.TOTAL_EGRESOS__GetValue);

            #endregion TOTAL_EGRESOS.Events

            #region TOTAL_EGRESOS

            this.TOTAL_EGRESOS.ClientRectangle = new RectangleD(19.6, 1.8, 4, 0.6);
            this.TOTAL_EGRESOS.Guid = "3f0078d50180464198d1ae312ebfbc1d";
            this.TOTAL_EGRESOS.HorAlignment = StiTextHorAlignment.Right;
            this.TOTAL_EGRESOS.Name = "TOTAL_EGRESOS";
            // Type is None here, while its neighbours use Expression. The value still comes from
            // the GetValue handler attached above.
            this.TOTAL_EGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.TOTAL_EGRESOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.TOTAL_EGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.TOTAL_EGRESOS.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.TOTAL_EGRESOS.Indicator = null;
            this.TOTAL_EGRESOS.Interaction = null;
            this.TOTAL_EGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.TOTAL_EGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this.TOTAL_EGRESOS.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.TOTAL_EGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion TOTAL_EGRESOS

            this.RESULTADOS = new Stimulsoft.Report.Components.StiText();

            #region RESULTADOS.Events

            // RESULTADOS takes its text from its own GetValue handler. That handler is where any
            // combination of the neighbouring totals would have to happen; nothing in this layout
            // links the three fields.
            RESULTADOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.RESULTADOS__GetValue);

            #endregion RESULTADOS.Events

            #region RESULTADOS

            this.RESULTADOS.ClientRectangle = new RectangleD(23.6, 1.8, 4, 0.6);
            this.RESULTADOS.Guid = "06f4b2360a7e4352b5c79e06dd9460be";
            this.RESULTADOS.HorAlignment = StiTextHorAlignment.Right;
            this.RESULTADOS.Name = "RESULTADOS";
            this.RESULTADOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.RESULTADOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.RESULTADOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.RESULTADOS.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.RESULTADOS.Indicator = null;
            this.RESULTADOS.Interaction = null;
            this.RESULTADOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.RESULTADOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this.RESULTADOS.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.RESULTADOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion RESULTADOS

            #region HorizontalLinePrimitive2

            // A full-width rule. Its height of 0.0254 is one hundredth of an inch in centimetres,
            // so it renders as a hairline. It is 27.6 wide, like the other full-width elements.
            this.HorizontalLinePrimitive2 = new Stimulsoft.Report.Components.StiHorizontalLinePrimitive();
            this.HorizontalLinePrimitive2.ClientRectangle = new RectangleD(0, 0, 27.6, 0.0254);
            this.HorizontalLinePrimitive2.Color = System.Drawing.Color.Black;
            this.HorizontalLinePrimitive2.Guid = "227bff28ce864fc9bcbc57778ae4799f";
            this.HorizontalLinePrimitive2.Name = "HorizontalLinePrimitive2";
            // StartCap and EndCap both use StiCapStyle.None, so the line has plain ends. The size
            // and colour arguments only matter if a cap style is chosen.
            this.HorizontalLinePrimitive2.EndCap = new StiCap(10, StiCapStyle.None, 10, true, System.Drawing.Color.Black);
            this.HorizontalLinePrimitive2.Interaction = null;
            this.HorizontalLinePrimitive2.StartCap = new StiCap(10, StiCapStyle.None, 10, true, System.Drawing.Color.Black);

            #endregion HorizontalLinePrimitive2

            #region FooterBand2

            this.FooterBand2.Interaction = null;

            #endregion FooterBand2

            #region Page1

            this.Page1.ExcelSheetValue = null;
            this.Page1.Interaction = null;
            // Margins of 1 on every side of an A4 landscape page (29.7 x 21) leave a printable
            // area of 27.7 x 19. That is why the bands below are 27.7 wide.
            this.Page1.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
            this.Page1_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            this.Page1_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            this.Page1_Watermark.Image = null;
            // The watermark text brush has alpha 50 of 255, about 20% opacity, so any watermark
            // text prints faint behind the content. Image is null, so no watermark picture is
            // drawn.
            this.Page1_Watermark.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(50, 0, 0, 0));

            #endregion Page1

            #region Page2

            // Page2 is the income-operations page. Every band and text created until Page3 belongs
            // to its layout.
            this.Page2 = new Stimulsoft.Report.Components.StiPage();

            #region Page2.Events

            // Page2_Conditions runs before each rendering of the page. Any per-run visibility or
            // styling of this page is decided there, not by the static properties set below.
            this.Page2.BeforePrint += new System.EventHandler(this.Page2_Conditions);

            #endregion Page2.Events

            this.Page2.Guid = "9acd966b09f449c58ab263547173ddd0";
            this.Page2.Name = "Page2";
            // Orientation and size must agree. Landscape with width 29.7 and height 21 is A4
            // turned sideways. Swapping the two numbers without changing Orientation would give a
            // page that does not match its own setting.
            this.Page2.Orientation = Stimulsoft.Report.Components.StiPageOrientation.Landscape;
            this.Page2.PageHeight = 21;
            this.Page2.PageWidth = 29.7;
            // The border width of 2 has no effect while the sides are None. It only shows if sides
            // are enabled.
            this.Page2.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 2, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Page2.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);

            #endregion Page2

            #region PageHeaderBand2

            // The page header repeats at the top of every printed page of Page2. Its 3.2 height
            // must hold the left-hand block of company lines stacked down to Y 2.4, plus the title
            // row.
            this.PageHeaderBand2 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            this.PageHeaderBand2.ClientRectangle = new RectangleD(0, 0.4, 27.7, 3.2);
            this.PageHeaderBand2.Guid = "b21098473102479c8efa3c194a5d0c4b";
            this.PageHeaderBand2.Name = "PageHeaderBand2";
            this.PageHeaderBand2.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.PageHeaderBand2.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);

            #region Text9

            this.Text9 = new Stimulsoft.Report.Components.StiText();

            #region Text9.Events

            Text9.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text9__GetValue);

            #endregion Text9.Events

            // Text9 is the centred page title, in 18pt bold with only a bottom border drawn as an
            // underline. It spans X 9.6 to 16.31, roughly the centre of the 27.7 printable width.
            this.Text9.ClientRectangle = new RectangleD(9.6, 1.4, 6.71, 0.92);
            this.Text9.Guid = "dfe0470d1da343f8a30f8065cc69f413";
            this.Text9.HorAlignment = StiTextHorAlignment.Center;
            this.Text9.Name = "Text9";
            this.Text9.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text9.VertAlignment = StiVertAlignment.Center;
            this.Text9.Border = new StiBorder(StiBorderSides.Bottom, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text9.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text9.Font = new System.Drawing.Font("Arial", 18F, System.Drawing.FontStyle.Bold);
            this.Text9.Indicator = null;
            this.Text9.Interaction = null;
            this.Text9.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text9.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this.Text9.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text9

            #region Text10

            this.Text10 = new Stimulsoft.Report.Components.StiText();

            #region Text10.Events

            Text10.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text10__GetValue);

            #endregion Text10.Events

            // Text10 is disabled, so it never prints, even though its GetValue handler is still
            // attached. Setting Enabled to true is enough to show it again at the right end of the
            // header.
            this.Text10.ClientRectangle = new RectangleD(20.2, 1.6, 7.4, 0.4);
            this.Text10.Enabled = false;
            this.Text10.Guid = "07c5a3806dd54dca87c90580d2abd4c4";
            this.Text10.HorAlignment = StiTextHorAlignment.Right;
            this.Text10.Name = "Text10";
            // DataColumn type means the text is treated as a data field reference rather than a
            // free expression. The rendered value still comes through the attached GetValue
            // handler.
            this.Text10.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text10.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text10.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text10.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
            this.Text10.Indicator = null;
            this.Text10.Interaction = null;
            this.Text10.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text10.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 183, 117, 64));
            this.Text10.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text10

            #region Text13

            this.Text13 = new Stimulsoft.Report.Components.StiText();

            #region Text13.Events

            Text13.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text13__GetValue);

            #endregion Text13.Events

            // Text13, Text15, Text14 and Text16 form one line under the title at Y 2.4, at X 10,
            // 11.2, 13.4 and 14.2. Text13 (10 to 11.6) and Text15 (11.2 to 13.2) overlap by 0.4,
            // so lengthening the text in either one can make them collide.
            this.Text13.ClientRectangle = new RectangleD(10, 2.4, 1.6, 0.4);
            this.Text13.Guid = "a80f6374cfd740879b49a3690493d33c";
            this.Text13.Name = "Text13";
            this.Text13.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text13.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text13.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text13.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text13.Indicator = null;
            this.Text13.Interaction = null;
            this.Text13.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text13.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this.Text13.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text13

            #region Text14

            this.Text14 = new Stimulsoft.Report.Components.StiText();

            #region Text14.Events

            Text14.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text14__GetValue);

            #endregion Text14.Events

            this.Text14.ClientRectangle = new RectangleD(13.4, 2.4, 0.4, 0.4);
            this.Text14.Guid = "f03e93cbdc38446c8cac98e0edde4e1b";
            this.Text14.HorAlignment = StiTextHorAlignment.Right;
            this.Text14.Name = "Text14";
            this.Text14.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text14.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text14.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text14.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text14.Indicator = null;
            this.Text14.Interaction = null;
            this.Text14.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text14.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this.Text14.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text14

            #region Text15

            this.Text15 = new Stimulsoft.Report.Components.StiText();

            #region Text15.Events

            Text15.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text15__GetValue);

            #endregion Text15.Events

            this.Text15.ClientRectangle = new RectangleD(11.2, 2.4, 2, 0.4);
            this.Text15.Guid = "580985af87874ac6a3962c3a92c0b3a1";
            this.Text15.HorAlignment = StiTextHorAlignment.Right;
            this.Text15.Name = "Text15";
            this.Text15.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text15.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text15.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text15.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text15.Indicator = null;
            this.Text15.Interaction = null;
            this.Text15.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text15.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            // The "d" format is the short-date pattern of the current culture, so this date's
            // layout varies by machine.
            this.Text15.TextFormat = new StiDateFormatService("d", " ");
            this.Text15.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text15

            #region Text16

            this.Text16 = new Stimulsoft.Report.Components.StiText();

            #region Text16.Events

            Text16.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text16__GetValue);

            #endregion Text16.Events

            this.Text16.ClientRectangle = new RectangleD(14.2, 2.4, 1.8, 0.4);
            this.Text16.Guid = "835109526b7c44f6828e7320c1591292";
            this.Text16.HorAlignment = StiTextHorAlignment.Right;
            this.Text16.Name = "Text16";
            this.Text16.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text16.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text16.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text16.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text16.Indicator = null;
            this.Text16.Interaction = null;
            this.Text16.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text16.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            // Text16 uses a fixed "dd/MM/yyyy" pattern, unlike Text15 beside it. The two dates can
            // therefore print in different styles on the same line.
            this.Text16.TextFormat = new StiDateFormatService("dd/MM/yyyy", " ");
            this.Text16.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text16

            #region Text11

            this.Text11 = new Stimulsoft.Report.Components.StiText();

            #region Text11.Events

            Text11.BeforePrint += new System.EventHandler(this.Text11_Conditions);
            Text11.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text11__GetValue);

            #endregion Text11.Events

            // Text11 and Text12 occupy exactly the same box at the top-right corner (X 24.6, Y 0,
            // 3 x 0.4). Each has its own BeforePrint condition handler. If both end up printing,
            // they overlap. Moving one without the other breaks that shared slot.
            this.Text11.ClientRectangle = new RectangleD(24.6, 0, 3, 0.4);
            this.Text11.Guid = "6973ea34bbcb4931bcf259358cc6ab13";
            this.Text11.HorAlignment = StiTextHorAlignment.Right;
            this.Text11.Name = "Text11";
            this.Text11.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text11.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text11.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text11.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text11.Indicator = null;
            this.Text11.Interaction = null;
            this.Text11.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text11.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 183, 117, 64));
            this.Text11.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text11

            #region Text12

            this.Text12 = new Stimulsoft.Report.Components.StiText();

            #region Text12.Events

            Text12.BeforePrint += new System.EventHandler(this.Text12_Conditions);
            Text12.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text12__GetValue);

            #endregion Text12.Events

            this.Text12.ClientRectangle = new RectangleD(24.6, 0, 3, 0.4);
            this.Text12.Guid = "8425df6e41ec47d3b8c446dc3c9f138c";
            this.Text12.HorAlignment = StiTextHorAlignment.Right;
            this.Text12.Name = "Text12";
            this.Text12.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text12.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text12.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text12.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text12.Indicator = null;
            this.Text12.Interaction = null;
            this.Text12.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text12.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 183, 117, 64));
            this.Text12.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text12

            #region Text1

            this.Text1 = new Stimulsoft.Report.Components.StiText();

            #region Text1.Events

            // Text1, Text29, Text2, Text4, Text7 and Text8 form a left-hand stack at Y 0, 0.4,
            // 0.8, 1.2, 1.6 and 2.0, each one 0.4 row high. Each has a BeforePrint condition
            // handler that runs before its value is printed.
            Text1.BeforePrint += new System.EventHandler(this.Text1_Conditions);
            Text1.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text1__GetValue);

            #endregion Text1.Events

            // Text1 has no Type set, unlike its Expression neighbours in the stack. Its value
            // still comes from Text1__GetValue.
            this.Text1.ClientRectangle = new RectangleD(0, 0, 6.2, 0.4);
            this.Text1.Guid = "b3aea7c5baac4103a9a9c3f42f852187";
            this.Text1.Name = "Text1";
            this.Text1.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text1.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text1.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text1.Indicator = null;
            this.Text1.Interaction = null;
            this.Text1.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text1.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 183, 117, 64));
            this.Text1.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text1

            #region Text2

            this.Text2 = new Stimulsoft.Report.Components.StiText();

            #region Text2.Events

            Text2.BeforePrint += new System.EventHandler(this.Text2_Conditions);
            Text2.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text2__GetValue);

            #endregion Text2.Events

            this.Text2.ClientRectangle = new RectangleD(0, 0.8, 8.2, 0.4);
            this.Text2.Guid = "e53ec2cbd8b94cff8452dfd04ed6aa65";
            this.Text2.Name = "Text2";
            this.Text2.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text2.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text2.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text2.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text2.Indicator = null;
            this.Text2.Interaction = null;
            this.Text2.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text2.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 183, 117, 64));
            this.Text2.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text2

            #region Text4

            this.Text4 = new Stimulsoft.Report.Components.StiText();

            #region Text4.Events

            Text4.BeforePrint += new System.EventHandler(this.Text4_Conditions);
            Text4.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text4__GetValue);

            #endregion Text4.Events

            // CanGrow lets Text4 grow taller than 0.4 when its text wraps. Wrapping is switched on
            // by the third StiTextOptions argument (true) below. Its planned slot ends at Y 1.6,
            // where Text7 begins.
            this.Text4.CanGrow = true;
            this.Text4.ClientRectangle = new RectangleD(0, 1.2, 7, 0.4);
            this.Text4.Guid = "383b89514e12475483d21718d0041ddc";
            this.Text4.Name = "Text4";
            this.Text4.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text4.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text4.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text4.Indicator = null;
            this.Text4.Interaction = null;
            this.Text4.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text4.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 183, 117, 64));
            this.Text4.TextOptions = new StiTextOptions(false, false, true, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text4

            #region Text7

            this.Text7 = new Stimulsoft.Report.Components.StiText();

            #region Text7.Events

            Text7.BeforePrint += new System.EventHandler(this.Text7_Conditions);
            Text7.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text7__GetValue);

            #endregion Text7.Events

            // Text7 also grows and wraps. The next line, Text8 at Y 2.0, sits directly below its
            // planned 0.4 height.
            this.Text7.CanGrow = true;
            this.Text7.ClientRectangle = new RectangleD(0, 1.6, 7, 0.4);
            this.Text7.Guid = "b24109e2fa6d4e1db0cef5b1e29add8b";
            this.Text7.Name = "Text7";
            this.Text7.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text7.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text7.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text7.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text7.Indicator = null;
            this.Text7.Interaction = null;
            this.Text7.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text7.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 183, 117, 64));
            this.Text7.TextOptions = new StiTextOptions(false, false, true, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text7

            #region Text8

            this.Text8 = new Stimulsoft.Report.Components.StiText();

            #region Text8.Events

            Text8.BeforePrint += new System.EventHandler(this.Text8_Conditions);
            Text8.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text8__GetValue);

            #endregion Text8.Events

            this.Text8.ClientRectangle = new RectangleD(0, 2, 5.6, 0.4);
            this.Text8.Guid = "bc765872091a457b84d7970132216626";
            this.Text8.Name = "Text8";
            this.Text8.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text8.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text8.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text8.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text8.Indicator = null;
            this.Text8.Interaction = null;
            this.Text8.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text8.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 183, 117, 64));
            this.Text8.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text8

            #region Text29

            this.Text29 = new Stimulsoft.Report.Components.StiText();

            #region Text29.Events

            Text29.BeforePrint += new System.EventHandler(this.Text29_Conditions);
            Text29.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text29__GetValue);

            #endregion Text29.Events

            // Text29 is the second line of the left-hand stack (Y 0.4), placed between Text1 and
            // Text2 even though it is declared later.
            this.Text29.ClientRectangle = new RectangleD(0, 0.4, 6.2, 0.4);
            this.Text29.Guid = "1a964c9455644dfaa696b8e20efc63a9";
            this.Text29.Name = "Text29";
            this.Text29.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text29.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text29.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text29.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text29.Indicator = null;
            this.Text29.Interaction = null;
            this.Text29.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text29.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 183, 117, 64));
            this.Text29.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text29
            this.PageHeaderBand2.Interaction = null;

            #endregion PageHeaderBand2

            #region PageFooterBand2

            // The page footer starts at Y 18.2 with height 0.8, ending at 19.0. That is exactly
            // the printable height left by the 1-unit margins (21 - 2). Making it taller or moving
            // it lower pushes it past the printable area.
            this.PageFooterBand2 = new Stimulsoft.Report.Components.StiPageFooterBand();
            this.PageFooterBand2.ClientRectangle = new RectangleD(0, 18.2, 27.7, 0.8);
            this.PageFooterBand2.Guid = "4250fee6106f493ba572da4c4c7c1c48";
            this.PageFooterBand2.Name = "PageFooterBand2";
            this.PageFooterBand2.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.PageFooterBand2.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);

            #region Text105

            this.Text105 = new Stimulsoft.Report.Components.StiText();

            #region Text105.Events

            Text105.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text105__GetValue);

            #endregion Text105.Events

            // The left footer slot shows the time. The "T" format is the current culture's long
            // time pattern, with seconds.
            this.Text105.ClientRectangle = new RectangleD(0.2, 0.1, 3.8, 0.4);
            this.Text105.Guid = "31f98c6d15b247c892f948978b192e73";
            this.Text105.Name = "Text105";
            this.Text105.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text105.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text105.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text105.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text105.Indicator = null;
            this.Text105.Interaction = null;
            this.Text105.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text105.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this.Text105.TextFormat = new StiTimeFormatService("T");
            this.Text105.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text105

            #region Text106

            this.Text106 = new Stimulsoft.Report.Components.StiText();

            #region Text106.Events

            Text106.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text106__GetValue);

            #endregion Text106.Events

            // The right footer slot, X 24 to 27.6, right-aligned. It ends at the same 27.6 edge as
            // the header and rules.
            this.Text106.ClientRectangle = new RectangleD(24, 0.1, 3.6, 0.4);
            this.Text106.Guid = "b30b7e29481640b489928bb9c2eea398";
            this.Text106.HorAlignment = StiTextHorAlignment.Right;
            this.Text106.Name = "Text106";
            this.Text106.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text106.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text106.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text106.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text106.Indicator = null;
            this.Text106.Interaction = null;
            this.Text106.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text106.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this.Text106.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text106
            this.PageFooterBand2.Interaction = null;

            #endregion PageFooterBand2

            #region HeaderBand1

            // The column-header band for the income table. CanShrink lets it lose empty space when
            // its contents are shorter than the designed 1.4.
            this.HeaderBand1 = new Stimulsoft.Report.Components.StiHeaderBand();
            this.HeaderBand1.CanShrink = true;
            this.HeaderBand1.ClientRectangle = new RectangleD(0, 4.4, 27.7, 1.4);
            this.HeaderBand1.Guid = "ea68dd6368c9435fb9406071b14a02d3";
            this.HeaderBand1.Name = "HeaderBand1";
            this.HeaderBand1.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.HeaderBand1.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);

            #region _PERCIBIDOS_POR_COBRAR

            // The header cells form a two-row grid. _REGISTRO_OPERACIONES_INGRESOS spans the full
            // width on row Y 0. Most column titles are 0.8 tall from Y 0.4. _INGRESOS covers only
            // Y 0.4 to 0.8 over X 16.6 to 22.4, and the two sub-titles _PERCIBIDOS_POR_COBRAR and
            // _MONTO_INGRESOS sit under it at Y 0.8.
            this._PERCIBIDOS_POR_COBRAR = new Stimulsoft.Report.Components.StiText();

            #region _PERCIBIDOS_POR_COBRAR.Events

            _PERCIBIDOS_POR_COBRAR.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._PERCIBIDOS_POR_COBRAR__GetValue);

            #endregion _PERCIBIDOS_POR_COBRAR.Events

            // Columns run 0-1.8, 1.8-4.0, 4.0-7.4, 7.4-9.4, 9.4-14.0, 14.0-16.6, 16.6-19.8,
            // 19.8-22.4 and 22.4-27.6. The data cells in DataBand1 use the same X positions.
            // Changing a header edge requires the matching data cell to change too, or the columns
            // drift apart.
            this._PERCIBIDOS_POR_COBRAR.ClientRectangle = new RectangleD(16.6, 0.8, 3.2, 0.4);
            this._PERCIBIDOS_POR_COBRAR.Guid = "678a820b88014505b6a17d49fc8a7621";
            this._PERCIBIDOS_POR_COBRAR.HorAlignment = StiTextHorAlignment.Center;
            this._PERCIBIDOS_POR_COBRAR.Name = "_PERCIBIDOS_POR_COBRAR";
            this._PERCIBIDOS_POR_COBRAR.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._PERCIBIDOS_POR_COBRAR.VertAlignment = StiVertAlignment.Center;
            // Every header cell is drawn with all four sides bordered and the same fill, so
            // neighbouring cells share edges and read as a grid. Any gap in the X positions would
            // show as a break in that grid.
            this._PERCIBIDOS_POR_COBRAR.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._PERCIBIDOS_POR_COBRAR.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._PERCIBIDOS_POR_COBRAR.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._PERCIBIDOS_POR_COBRAR.Indicator = null;
            this._PERCIBIDOS_POR_COBRAR.Interaction = null;
            this._PERCIBIDOS_POR_COBRAR.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._PERCIBIDOS_POR_COBRAR.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._PERCIBIDOS_POR_COBRAR.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _PERCIBIDOS_POR_COBRAR

            #region _REGISTRO_OPERACIONES_INGRESOS

            this._REGISTRO_OPERACIONES_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region _REGISTRO_OPERACIONES_INGRESOS.Events

            _REGISTRO_OPERACIONES_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._REGISTRO_OPERACIONES_INGRESOS__GetValue);

            #endregion _REGISTRO_OPERACIONES_INGRESOS.Events

            // 27.6 wide from X 0, the same span as the horizontal rules.
            this._REGISTRO_OPERACIONES_INGRESOS.ClientRectangle = new RectangleD(0, 0, 27.6, 0.4);
            this._REGISTRO_OPERACIONES_INGRESOS.Guid = "ac1fe376d8bf45529e6e548b6ad805a1";
            this._REGISTRO_OPERACIONES_INGRESOS.HorAlignment = StiTextHorAlignment.Center;
            this._REGISTRO_OPERACIONES_INGRESOS.Name = "_REGISTRO_OPERACIONES_INGRESOS";
            this._REGISTRO_OPERACIONES_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._REGISTRO_OPERACIONES_INGRESOS.VertAlignment = StiVertAlignment.Center;
            this._REGISTRO_OPERACIONES_INGRESOS.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._REGISTRO_OPERACIONES_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._REGISTRO_OPERACIONES_INGRESOS.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._REGISTRO_OPERACIONES_INGRESOS.Indicator = null;
            this._REGISTRO_OPERACIONES_INGRESOS.Interaction = null;
            this._REGISTRO_OPERACIONES_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._REGISTRO_OPERACIONES_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._REGISTRO_OPERACIONES_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _REGISTRO_OPERACIONES_INGRESOS

            #region _MONTO_INGRESOS

            this._MONTO_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region _MONTO_INGRESOS.Events

            _MONTO_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._MONTO_INGRESOS__GetValue);

            #endregion _MONTO_INGRESOS.Events

            this._MONTO_INGRESOS.ClientRectangle = new RectangleD(19.8, 0.8, 2.6, 0.4);
            this._MONTO_INGRESOS.Guid = "2ba3590713fc422d97cfeeed6b32ba84";
            this._MONTO_INGRESOS.HorAlignment = StiTextHorAlignment.Center;
            this._MONTO_INGRESOS.Name = "_MONTO_INGRESOS";
            this._MONTO_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._MONTO_INGRESOS.VertAlignment = StiVertAlignment.Center;
            this._MONTO_INGRESOS.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._MONTO_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._MONTO_INGRESOS.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._MONTO_INGRESOS.Indicator = null;
            this._MONTO_INGRESOS.Interaction = null;
            this._MONTO_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._MONTO_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._MONTO_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _MONTO_INGRESOS

            #region _GLOSA_OPERACION_INGRESOS

            this._GLOSA_OPERACION_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region _GLOSA_OPERACION_INGRESOS.Events

            _GLOSA_OPERACION_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._GLOSA_OPERACION_INGRESOS__GetValue);

            #endregion _GLOSA_OPERACION_INGRESOS.Events

            // 22.4 + 5.2 = 27.6, closing the grid at the right edge.
            this._GLOSA_OPERACION_INGRESOS.ClientRectangle = new RectangleD(22.4, 0.4, 5.2, 0.8);
            this._GLOSA_OPERACION_INGRESOS.Guid = "9251da8e0d854ea3b4cafe5454f1b15a";
            this._GLOSA_OPERACION_INGRESOS.HorAlignment = StiTextHorAlignment.Center;
            this._GLOSA_OPERACION_INGRESOS.Name = "_GLOSA_OPERACION_INGRESOS";
            this._GLOSA_OPERACION_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._GLOSA_OPERACION_INGRESOS.VertAlignment = StiVertAlignment.Center;
            this._GLOSA_OPERACION_INGRESOS.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._GLOSA_OPERACION_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._GLOSA_OPERACION_INGRESOS.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._GLOSA_OPERACION_INGRESOS.Indicator = null;
            this._GLOSA_OPERACION_INGRESOS.Interaction = null;
            this._GLOSA_OPERACION_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._GLOSA_OPERACION_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._GLOSA_OPERACION_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _GLOSA_OPERACION_INGRESOS

            #region _CORRELATIVO_INGRESOS

            this._CORRELATIVO_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region _CORRELATIVO_INGRESOS.Events

            _CORRELATIVO_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._CORRELATIVO_INGRESOS__GetValue);

            #endregion _CORRELATIVO_INGRESOS.Events

            this._CORRELATIVO_INGRESOS.ClientRectangle = new RectangleD(0, 0.4, 1.8, 0.8);
            this._CORRELATIVO_INGRESOS.Guid = "3d4aac1dbcd74bc993b2972467b3a01f";
            this._CORRELATIVO_INGRESOS.HorAlignment = StiTextHorAlignment.Center;
            this._CORRELATIVO_INGRESOS.Name = "_CORRELATIVO_INGRESOS";
            this._CORRELATIVO_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._CORRELATIVO_INGRESOS.VertAlignment = StiVertAlignment.Center;
            this._CORRELATIVO_INGRESOS.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._CORRELATIVO_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._CORRELATIVO_INGRESOS.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._CORRELATIVO_INGRESOS.Indicator = null;
            this._CORRELATIVO_INGRESOS.Interaction = null;
            this._CORRELATIVO_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._CORRELATIVO_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._CORRELATIVO_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _CORRELATIVO_INGRESOS

            #region _N_DOCUMENTO_INGRESOS

            this._N_DOCUMENTO_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region _N_DOCUMENTO_INGRESOS.Events

            _N_DOCUMENTO_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._N_DOCUMENTO_INGRESOS__GetValue);

            #endregion _N_DOCUMENTO_INGRESOS.Events

            this._N_DOCUMENTO_INGRESOS.ClientRectangle = new RectangleD(1.8, 0.4, 2.2, 0.8);
            this._N_DOCUMENTO_INGRESOS.Guid = "161ce27b15514ed987dd48585425be1d";
            this._N_DOCUMENTO_INGRESOS.HorAlignment = StiTextHorAlignment.Center;
            this._N_DOCUMENTO_INGRESOS.Name = "_N_DOCUMENTO_INGRESOS";
            this._N_DOCUMENTO_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._N_DOCUMENTO_INGRESOS.VertAlignment = StiVertAlignment.Center;
            this._N_DOCUMENTO_INGRESOS.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._N_DOCUMENTO_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._N_DOCUMENTO_INGRESOS.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._N_DOCUMENTO_INGRESOS.Indicator = null;
            this._N_DOCUMENTO_INGRESOS.Interaction = null;
            this._N_DOCUMENTO_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._N_DOCUMENTO_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._N_DOCUMENTO_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _N_DOCUMENTO_INGRESOS

            #region _TIPO_DOCUMENTO_INGRESOS

            this._TIPO_DOCUMENTO_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region _TIPO_DOCUMENTO_INGRESOS.Events

            _TIPO_DOCUMENTO_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._TIPO_DOCUMENTO_INGRESOS__GetValue);

            #endregion _TIPO_DOCUMENTO_INGRESOS.Events

            this._TIPO_DOCUMENTO_INGRESOS.ClientRectangle = new RectangleD(4, 0.4, 3.4, 0.8);
            this._TIPO_DOCUMENTO_INGRESOS.Guid = "0a7f05bcf1e147df887f424c652f8289";
            this._TIPO_DOCUMENTO_INGRESOS.HorAlignment = StiTextHorAlignment.Center;
            this._TIPO_DOCUMENTO_INGRESOS.Name = "_TIPO_DOCUMENTO_INGRESOS";
            this._TIPO_DOCUMENTO_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._TIPO_DOCUMENTO_INGRESOS.VertAlignment = StiVertAlignment.Center;
            this._TIPO_DOCUMENTO_INGRESOS.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._TIPO_DOCUMENTO_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._TIPO_DOCUMENTO_INGRESOS.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._TIPO_DOCUMENTO_INGRESOS.Indicator = null;
            this._TIPO_DOCUMENTO_INGRESOS.Interaction = null;
            this._TIPO_DOCUMENTO_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._TIPO_DOCUMENTO_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._TIPO_DOCUMENTO_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _TIPO_DOCUMENTO_INGRESOS

            #region _RUT_RECEPTOR

            this._RUT_RECEPTOR = new Stimulsoft.Report.Components.StiText();

            #region _RUT_RECEPTOR.Events

            _RUT_RECEPTOR.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._RUT_RECEPTOR__GetValue);

            #endregion _RUT_RECEPTOR.Events

            this._RUT_RECEPTOR.ClientRectangle = new RectangleD(7.4, 0.4, 2, 0.8);
            this._RUT_RECEPTOR.Guid = "228b0f979f36469b98f12750fef83d97";
            this._RUT_RECEPTOR.HorAlignment = StiTextHorAlignment.Center;
            this._RUT_RECEPTOR.Name = "_RUT_RECEPTOR";
            this._RUT_RECEPTOR.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._RUT_RECEPTOR.VertAlignment = StiVertAlignment.Center;
            this._RUT_RECEPTOR.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._RUT_RECEPTOR.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._RUT_RECEPTOR.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._RUT_RECEPTOR.Indicator = null;
            this._RUT_RECEPTOR.Interaction = null;
            this._RUT_RECEPTOR.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._RUT_RECEPTOR.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._RUT_RECEPTOR.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _RUT_RECEPTOR

            #region _INGRESOS

            this._INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region _INGRESOS.Events

            _INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._INGRESOS__GetValue);

            #endregion _INGRESOS.Events

            // _INGRESOS is a group title over two columns: 5.8 wide = 3.2 (_PERCIBIDOS_POR_COBRAR)
            // + 2.6 (_MONTO_INGRESOS).
            this._INGRESOS.ClientRectangle = new RectangleD(16.6, 0.4, 5.8, 0.4);
            this._INGRESOS.Guid = "43a26c3d70f84befbe2a6305cbbb3b94";
            this._INGRESOS.HorAlignment = StiTextHorAlignment.Center;
            this._INGRESOS.Name = "_INGRESOS";
            this._INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._INGRESOS.VertAlignment = StiVertAlignment.Center;
            this._INGRESOS.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._INGRESOS.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._INGRESOS.Indicator = null;
            this._INGRESOS.Interaction = null;
            this._INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _INGRESOS

            #region _RAZON_SOCIAL_INGRESOS

            this._RAZON_SOCIAL_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region _RAZON_SOCIAL_INGRESOS.Events

            _RAZON_SOCIAL_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._RAZON_SOCIAL_INGRESOS__GetValue);

            #endregion _RAZON_SOCIAL_INGRESOS.Events

            this._RAZON_SOCIAL_INGRESOS.ClientRectangle = new RectangleD(9.4, 0.4, 4.6, 0.8);
            this._RAZON_SOCIAL_INGRESOS.Guid = "d8cb99e211334048ab207ca9a6bb333a";
            this._RAZON_SOCIAL_INGRESOS.HorAlignment = StiTextHorAlignment.Center;
            this._RAZON_SOCIAL_INGRESOS.Name = "_RAZON_SOCIAL_INGRESOS";
            this._RAZON_SOCIAL_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._RAZON_SOCIAL_INGRESOS.VertAlignment = StiVertAlignment.Center;
            this._RAZON_SOCIAL_INGRESOS.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._RAZON_SOCIAL_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._RAZON_SOCIAL_INGRESOS.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._RAZON_SOCIAL_INGRESOS.Indicator = null;
            this._RAZON_SOCIAL_INGRESOS.Interaction = null;
            this._RAZON_SOCIAL_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._RAZON_SOCIAL_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._RAZON_SOCIAL_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _RAZON_SOCIAL_INGRESOS

            #region _FECHA_OPERACION_INGRESOS

            this._FECHA_OPERACION_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region _FECHA_OPERACION_INGRESOS.Events

            _FECHA_OPERACION_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._FECHA_OPERACION_INGRESOS__GetValue);

            #endregion _FECHA_OPERACION_INGRESOS.Events

            this._FECHA_OPERACION_INGRESOS.ClientRectangle = new RectangleD(14, 0.4, 2.6, 0.8);
            this._FECHA_OPERACION_INGRESOS.Guid = "089ec35ed53b4fa5b70380adeac2d242";
            this._FECHA_OPERACION_INGRESOS.HorAlignment = StiTextHorAlignment.Center;
            this._FECHA_OPERACION_INGRESOS.Name = "_FECHA_OPERACION_INGRESOS";
            this._FECHA_OPERACION_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._FECHA_OPERACION_INGRESOS.VertAlignment = StiVertAlignment.Center;
            this._FECHA_OPERACION_INGRESOS.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._FECHA_OPERACION_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 242, 234, 221));
            this._FECHA_OPERACION_INGRESOS.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this._FECHA_OPERACION_INGRESOS.Indicator = null;
            this._FECHA_OPERACION_INGRESOS.Interaction = null;
            this._FECHA_OPERACION_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._FECHA_OPERACION_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this._FECHA_OPERACION_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _FECHA_OPERACION_INGRESOS
            this.HeaderBand1.Interaction = null;

            #endregion HeaderBand1

            #region DataBand1

            // DataBand1 prints once per row of its data source, in the order the rows arrive,
            // because Sort is an empty array.
            this.DataBand1 = new Stimulsoft.Report.Components.StiDataBand();
            this.DataBand1.ClientRectangle = new RectangleD(0, 6.6, 27.7, 0.8);
            // This name must match the data source registered in the report's dictionary exactly.
            // If no source has this name, the band has nothing to iterate over.
            this.DataBand1.DataSourceName = "sp_conLibro_Caja";
            this.DataBand1.Guid = "7dade94e34ba48c5a9d71c93a9520595";
            this.DataBand1.Name = "DataBand1";
            this.DataBand1.Sort = new string[0];
            this.DataBand1.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.DataBand1.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            // A null business-object link, DataRelationName and MasterComponent make this a
            // top-level band, not a detail of another band.
            this.DataBand1.BusinessObjectGuid = null;

            #region CORRELATIVO  INGRESOS

            this.CORRELATIVO_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region CORRELATIVO_INGRESOS.Events

            CORRELATIVO_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.CORRELATIVO_INGRESOS__GetValue);

            #endregion CORRELATIVO_INGRESOS.Events

            // Data cells start at Y 0.2 and are 0.6 tall, filling the 0.8 band with a 0.2 gap
            // above each row.
            this.CORRELATIVO_INGRESOS.ClientRectangle = new RectangleD(0, 0.2, 1.8, 0.6);
            this.CORRELATIVO_INGRESOS.Guid = "6ea558fe6b534230bb59053d9e3c1128";
            this.CORRELATIVO_INGRESOS.HorAlignment = StiTextHorAlignment.Right;
            // The component Name contains a space while the field uses an underscore. Name is what
            // the report engine looks components up by, and it has to stay in step with that
            // lookup. The field identifier only needs to be valid C#.
            this.CORRELATIVO_INGRESOS.Name = "CORRELATIVO INGRESOS";
            this.CORRELATIVO_INGRESOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.CORRELATIVO_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.CORRELATIVO_INGRESOS.Font = new System.Drawing.Font("Arial", 8F);
            this.CORRELATIVO_INGRESOS.Indicator = null;
            this.CORRELATIVO_INGRESOS.Interaction = null;
            this.CORRELATIVO_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.CORRELATIVO_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this.CORRELATIVO_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion CORRELATIVO_INGRESOS

            #region N° DOCUMENTO

            this.N__DOCUMENTO = new Stimulsoft.Report.Components.StiText();

            #region N__DOCUMENTO.Events

            N__DOCUMENTO.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.N__DOCUMENTO__GetValue);

            #endregion N__DOCUMENTO.Events

            // This cell spans 2.0 to 3.6, inside the 1.8 to 4.0 header column, and is
            // right-aligned, so numbers end 0.4 short of the column edge.
            this.N__DOCUMENTO.ClientRectangle = new RectangleD(2, 0.2, 1.6, 0.6);
            this.N__DOCUMENTO.Guid = "6e1cdee21a414cb1b9ae0e30c7343f2a";
            this.N__DOCUMENTO.HorAlignment = StiTextHorAlignment.Right;
            this.N__DOCUMENTO.Name = "N° DOCUMENTO";
            this.N__DOCUMENTO.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.N__DOCUMENTO.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.N__DOCUMENTO.Font = new System.Drawing.Font("Arial", 8F);
            this.N__DOCUMENTO.Indicator = null;
            this.N__DOCUMENTO.Interaction = null;
            this.N__DOCUMENTO.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.N__DOCUMENTO.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this.N__DOCUMENTO.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion N° DOCUMENTO

            #region TIPO DOCUMENTO INGRESOS

            this.TIPO_DOCUMENTO_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region TIPO_DOCUMENTO_INGRESOS.Events

            TIPO_DOCUMENTO_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.TIPO_DOCUMENTO_INGRESOS__GetValue);

            #endregion TIPO_DOCUMENTO_INGRESOS.Events

            this.TIPO_DOCUMENTO_INGRESOS.ClientRectangle = new RectangleD(4, 0.2, 3.4, 0.6);
            this.TIPO_DOCUMENTO_INGRESOS.Guid = "922b6d1dfde04e4792a688377573b850";
            this.TIPO_DOCUMENTO_INGRESOS.Name = "TIPO DOCUMENTO INGRESOS";
            this.TIPO_DOCUMENTO_INGRESOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.TIPO_DOCUMENTO_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.TIPO_DOCUMENTO_INGRESOS.Font = new System.Drawing.Font("Arial", 8F);
            this.TIPO_DOCUMENTO_INGRESOS.Indicator = null;
            this.TIPO_DOCUMENTO_INGRESOS.Interaction = null;
            this.TIPO_DOCUMENTO_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.TIPO_DOCUMENTO_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this.TIPO_DOCUMENTO_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion TIPO DOCUMENTO INGRESOS

            #region RUT RECEPTOR

            this.RUT_RECEPTOR = new Stimulsoft.Report.Components.StiText();

            #region RUT_RECEPTOR.Events

            RUT_RECEPTOR.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.RUT_RECEPTOR__GetValue);

            #endregion RUT_RECEPTOR.Events

            // RUT_RECEPTOR is 1.8 wide inside a 2.0 header column (7.4 to 9.4) and left-aligned,
            // leaving 0.2 free on the right.
            this.RUT_RECEPTOR.ClientRectangle = new RectangleD(7.4, 0.2, 1.8, 0.6);
            this.RUT_RECEPTOR.Guid = "404f4127e3ae4e8d835b9ef3c45f6484";
            this.RUT_RECEPTOR.Name = "RUT RECEPTOR";
            this.RUT_RECEPTOR.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.RUT_RECEPTOR.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.RUT_RECEPTOR.Font = new System.Drawing.Font("Arial", 8F);
            this.RUT_RECEPTOR.Indicator = null;
            this.RUT_RECEPTOR.Interaction = null;
            this.RUT_RECEPTOR.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.RUT_RECEPTOR.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this.RUT_RECEPTOR.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion RUT RECEPTOR

            #region RAZON SOCIAL INGRESOS

            this.RAZON_SOCIAL_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region RAZON_SOCIAL_INGRESOS.Events

            RAZON_SOCIAL_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.RAZON_SOCIAL_INGRESOS__GetValue);

            #endregion RAZON_SOCIAL_INGRESOS.Events

            this.RAZON_SOCIAL_INGRESOS.ClientRectangle = new RectangleD(9.4, 0.2, 4.6, 0.6);
            this.RAZON_SOCIAL_INGRESOS.Guid = "b3888731127f4eb58cd0de3d0aba68c7";
            this.RAZON_SOCIAL_INGRESOS.Name = "RAZON SOCIAL INGRESOS";
            this.RAZON_SOCIAL_INGRESOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.RAZON_SOCIAL_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.RAZON_SOCIAL_INGRESOS.Font = new System.Drawing.Font("Arial", 8F);
            this.RAZON_SOCIAL_INGRESOS.Indicator = null;
            this.RAZON_SOCIAL_INGRESOS.Interaction = null;
            this.RAZON_SOCIAL_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.RAZON_SOCIAL_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this.RAZON_SOCIAL_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion RAZON SOCIAL INGRESOS

            #region FECHA OPERACION INGRESOS

            this.FECHA_OPERACION_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region FECHA_OPERACION_INGRESOS.Events

            FECHA_OPERACION_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.FECHA_OPERACION_INGRESOS__GetValue);

            #endregion FECHA_OPERACION_INGRESOS.Events

            this.FECHA_OPERACION_INGRESOS.ClientRectangle = new RectangleD(14, 0.2, 2.6, 0.6);
            this.FECHA_OPERACION_INGRESOS.Guid = "32126960fead41ff9db2d8efb8cfef15";
            this.FECHA_OPERACION_INGRESOS.HorAlignment = StiTextHorAlignment.Center;
            this.FECHA_OPERACION_INGRESOS.Name = "FECHA OPERACION INGRESOS";
            this.FECHA_OPERACION_INGRESOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.FECHA_OPERACION_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.FECHA_OPERACION_INGRESOS.Font = new System.Drawing.Font("Arial", 8F);
            this.FECHA_OPERACION_INGRESOS.Indicator = null;
            this.FECHA_OPERACION_INGRESOS.Interaction = null;
            this.FECHA_OPERACION_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.FECHA_OPERACION_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            // The same culture-dependent "d" short date as Text15, so the operation dates follow
            // the machine's culture and not the fixed "dd/MM/yyyy" in the header.
            this.FECHA_OPERACION_INGRESOS.TextFormat = new StiDateFormatService("d", " ");
            this.FECHA_OPERACION_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion FECHA OPERACION INGRESOS

            #region PERCIBIDOS/COBRAR

            this.PERCIBIDOS_COBRAR = new Stimulsoft.Report.Components.StiText();

            #region PERCIBIDOS_COBRAR.Events

            PERCIBIDOS_COBRAR.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.PERCIBIDOS_COBRAR__GetValue);

            #endregion PERCIBIDOS_COBRAR.Events

            // This cell spans 16.8 to 19.6, inside the 16.6 to 19.8 header column.
            this.PERCIBIDOS_COBRAR.ClientRectangle = new RectangleD(16.8, 0.2, 2.8, 0.6);
            this.PERCIBIDOS_COBRAR.Guid = "fde7c74dd6a647f28d0c98a5ec6768c8";
            this.PERCIBIDOS_COBRAR.Name = "PERCIBIDOS/COBRAR";
            this.PERCIBIDOS_COBRAR.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.PERCIBIDOS_COBRAR.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.PERCIBIDOS_COBRAR.Font = new System.Drawing.Font("Arial", 8F);
            this.PERCIBIDOS_COBRAR.Indicator = null;
            this.PERCIBIDOS_COBRAR.Interaction = null;
            this.PERCIBIDOS_COBRAR.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.PERCIBIDOS_COBRAR.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this.PERCIBIDOS_COBRAR.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion PERCIBIDOS/COBRAR

            #region MONTO INGRESOS

            this.MONTO_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region MONTO_INGRESOS.Events

            MONTO_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.MONTO_INGRESOS__GetValue);

            #endregion MONTO_INGRESOS.Events

            // Amounts are right-aligned and end at 19.8 + 2.4 = 22.2. The footer totals are placed
            // to end at this same X, so figures line up in a column.
            this.MONTO_INGRESOS.ClientRectangle = new RectangleD(19.8, 0.2, 2.4, 0.6);
            this.MONTO_INGRESOS.Guid = "b6021903bbc94a6e9a68f613ca8b4427";
            this.MONTO_INGRESOS.HorAlignment = StiTextHorAlignment.Right;
            this.MONTO_INGRESOS.Name = "MONTO INGRESOS";
            this.MONTO_INGRESOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.MONTO_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.MONTO_INGRESOS.Font = new System.Drawing.Font("Arial", 8F);
            this.MONTO_INGRESOS.Indicator = null;
            this.MONTO_INGRESOS.Interaction = null;
            this.MONTO_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.MONTO_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            // The same separator setup as the totals. For example, 25000 prints as "25.000", and a
            // null amount prints as a blank space rather than 0.
            this.MONTO_INGRESOS.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.MONTO_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion MONTO INGRESOS

            #region GLOSA DE OPERACION INGRESOS

            this.GLOSA_DE_OPERACION_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region GLOSA_DE_OPERACION_INGRESOS.Events

            GLOSA_DE_OPERACION_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.GLOSA_DE_OPERACION_INGRESOS__GetValue);

            #endregion GLOSA_DE_OPERACION_INGRESOS.Events

            // The description ends at 22.6 + 5 = 27.6, the table's right edge.
            this.GLOSA_DE_OPERACION_INGRESOS.ClientRectangle = new RectangleD(22.6, 0.2, 5, 0.6);
            this.GLOSA_DE_OPERACION_INGRESOS.Guid = "3d67df56badb4767a21e781d2b85d4e3";
            this.GLOSA_DE_OPERACION_INGRESOS.Name = "GLOSA DE OPERACION INGRESOS";
            this.GLOSA_DE_OPERACION_INGRESOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.GLOSA_DE_OPERACION_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.GLOSA_DE_OPERACION_INGRESOS.Font = new System.Drawing.Font("Arial", 8F);
            this.GLOSA_DE_OPERACION_INGRESOS.Indicator = null;
            this.GLOSA_DE_OPERACION_INGRESOS.Interaction = null;
            this.GLOSA_DE_OPERACION_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.GLOSA_DE_OPERACION_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this.GLOSA_DE_OPERACION_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion GLOSA DE OPERACION INGRESOS
            this.DataBand1.DataRelationName = null;
            this.DataBand1.Interaction = null;
            this.DataBand1.MasterComponent = null;

            #endregion DataBand1

            #region FooterBand1

            // The table footer prints after the last data row. It holds the labels on the left and
            // the totals under the amount column.
            this.FooterBand1 = new Stimulsoft.Report.Components.StiFooterBand();
            this.FooterBand1.ClientRectangle = new RectangleD(0, 8.2, 27.7, 1.6);
            this.FooterBand1.Guid = "9e404f458ecf4a3986d151fa4b7b7b2a";
            this.FooterBand1.Name = "FooterBand1";
            this.FooterBand1.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.FooterBand1.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);

            #region _TOTAL_INGRESOS_PERCIBIDOS

            this._TOTAL_INGRESOS_PERCIBIDOS = new Stimulsoft.Report.Components.StiText();

            #region _TOTAL_INGRESOS_PERCIBIDOS.Events

            _TOTAL_INGRESOS_PERCIBIDOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._TOTAL_INGRESOS_PERCIBIDOS__GetValue);

            #endregion _TOTAL_INGRESOS_PERCIBIDOS.Events

            // CanGrow and CanShrink with wrapping (third StiTextOptions argument true) let the
            // label take as many lines as its text needs, within the 5.4 width.
            this._TOTAL_INGRESOS_PERCIBIDOS.CanGrow = true;
            this._TOTAL_INGRESOS_PERCIBIDOS.CanShrink = true;
            this._TOTAL_INGRESOS_PERCIBIDOS.ClientRectangle = new RectangleD(0, 0.2, 5.4, 0.4);
            this._TOTAL_INGRESOS_PERCIBIDOS.Guid = "a5b631ea87e0408580929a4c11bd2b8d";
            this._TOTAL_INGRESOS_PERCIBIDOS.Name = "_TOTAL_INGRESOS_PERCIBIDOS";
            this._TOTAL_INGRESOS_PERCIBIDOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._TOTAL_INGRESOS_PERCIBIDOS.VertAlignment = StiVertAlignment.Center;
            this._TOTAL_INGRESOS_PERCIBIDOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._TOTAL_INGRESOS_PERCIBIDOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this._TOTAL_INGRESOS_PERCIBIDOS.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this._TOTAL_INGRESOS_PERCIBIDOS.Indicator = null;
            this._TOTAL_INGRESOS_PERCIBIDOS.Interaction = null;
            this._TOTAL_INGRESOS_PERCIBIDOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._TOTAL_INGRESOS_PERCIBIDOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this._TOTAL_INGRESOS_PERCIBIDOS.TextOptions = new StiTextOptions(false, false, true, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _TOTAL_INGRESOS_PERCIBIDOS

            #region TOTAL_INGRESOS_PERCIBIDOS

            this.TOTAL_INGRESOS_PERCIBIDOS = new Stimulsoft.Report.Components.StiText();

            #region TOTAL_INGRESOS_PERCIBIDOS.Events

            TOTAL_INGRESOS_PERCIBIDOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.TOTAL_INGRESOS_PERCIBIDOS__GetValue);

            #endregion TOTAL_INGRESOS_PERCIBIDOS.Events

            // This value spans 18.4 + 3.8 = 22.2, so its right edge matches the amount column in
            // DataBand1 and the total sits directly under the row amounts.
            this.TOTAL_INGRESOS_PERCIBIDOS.ClientRectangle = new RectangleD(18.4, 0.2, 3.8, 0.6);
            this.TOTAL_INGRESOS_PERCIBIDOS.Guid = "50dfb20b02d9433ba355a57e2c7aacf0";
            this.TOTAL_INGRESOS_PERCIBIDOS.HorAlignment = StiTextHorAlignment.Right;
            this.TOTAL_INGRESOS_PERCIBIDOS.Name = "TOTAL_INGRESOS_PERCIBIDOS";
            // Type None, like TOTAL_EGRESOS. The value still comes from this field's GetValue
            // handler, and the number format below applies to it.
            this.TOTAL_INGRESOS_PERCIBIDOS.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.TOTAL_INGRESOS_PERCIBIDOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.TOTAL_INGRESOS_PERCIBIDOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.TOTAL_INGRESOS_PERCIBIDOS.Font = new System.Drawing.Font("Arial", 8F);
            this.TOTAL_INGRESOS_PERCIBIDOS.Indicator = null;
            this.TOTAL_INGRESOS_PERCIBIDOS.Interaction = null;
            this.TOTAL_INGRESOS_PERCIBIDOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.TOTAL_INGRESOS_PERCIBIDOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this.TOTAL_INGRESOS_PERCIBIDOS.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.TOTAL_INGRESOS_PERCIBIDOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion TOTAL_INGRESOS_PERCIBIDOS

            #region _CANTIDAD_DOCUMENTOS_INGRESOS

            this._CANTIDAD_DOCUMENTOS_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region _CANTIDAD_DOCUMENTOS_INGRESOS.Events

            _CANTIDAD_DOCUMENTOS_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this._CANTIDAD_DOCUMENTOS_INGRESOS__GetValue);

            #endregion _CANTIDAD_DOCUMENTOS_INGRESOS.Events

            this._CANTIDAD_DOCUMENTOS_INGRESOS.CanGrow = true;
            this._CANTIDAD_DOCUMENTOS_INGRESOS.CanShrink = true;
            // The second footer line at Y 0.8, directly under the first label (Y 0.2, height 0.4,
            // plus a 0.2 gap).
            this._CANTIDAD_DOCUMENTOS_INGRESOS.ClientRectangle = new RectangleD(0, 0.8, 5.4, 0.4);
            this._CANTIDAD_DOCUMENTOS_INGRESOS.Guid = "0b59952bf3834aa6b5542929a31ef927";
            this._CANTIDAD_DOCUMENTOS_INGRESOS.Name = "_CANTIDAD_DOCUMENTOS_INGRESOS";
            this._CANTIDAD_DOCUMENTOS_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this._CANTIDAD_DOCUMENTOS_INGRESOS.VertAlignment = StiVertAlignment.Center;
            this._CANTIDAD_DOCUMENTOS_INGRESOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this._CANTIDAD_DOCUMENTOS_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this._CANTIDAD_DOCUMENTOS_INGRESOS.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this._CANTIDAD_DOCUMENTOS_INGRESOS.Indicator = null;
            this._CANTIDAD_DOCUMENTOS_INGRESOS.Interaction = null;
            this._CANTIDAD_DOCUMENTOS_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this._CANTIDAD_DOCUMENTOS_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            this._CANTIDAD_DOCUMENTOS_INGRESOS.TextOptions = new StiTextOptions(false, false, true, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion _CANTIDAD_DOCUMENTOS_INGRESOS

            #region CANTIDAD_DOCUMENTOS_INGRESOS

            this.CANTIDAD_DOCUMENTOS_INGRESOS = new Stimulsoft.Report.Components.StiText();

            #region CANTIDAD_DOCUMENTOS_INGRESOS.Events

            CANTIDAD_DOCUMENTOS_INGRESOS.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.CANTIDAD_DOCUMENTOS_INGRESOS__GetValue);

            #endregion CANTIDAD_DOCUMENTOS_INGRESOS.Events

            // Placed at the same X as the income total (18.4 to 22.2), so the count lines up under
            // the same column.
            this.CANTIDAD_DOCUMENTOS_INGRESOS.ClientRectangle = new RectangleD(18.4, 0.8, 3.8, 0.6);
            this.CANTIDAD_DOCUMENTOS_INGRESOS.Guid = "8259435a01094867916d83b7eb869afc";
            this.CANTIDAD_DOCUMENTOS_INGRESOS.HorAlignment = StiTextHorAlignment.Right;
            this.CANTIDAD_DOCUMENTOS_INGRESOS.Name = "CANTIDAD_DOCUMENTOS_INGRESOS";
            this.CANTIDAD_DOCUMENTOS_INGRESOS.Type = Stimulsoft.Report.Components.StiSystemTextType.None;
            this.CANTIDAD_DOCUMENTOS_INGRESOS.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.CANTIDAD_DOCUMENTOS_INGRESOS.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.CANTIDAD_DOCUMENTOS_INGRESOS.Font = new System.Drawing.Font("Arial", 8F);
            this.CANTIDAD_DOCUMENTOS_INGRESOS.Indicator = null;
            this.CANTIDAD_DOCUMENTOS_INGRESOS.Interaction = null;
            this.CANTIDAD_DOCUMENTOS_INGRESOS.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.CANTIDAD_DOCUMENTOS_INGRESOS.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
            // The count uses the amount format: no decimals, dot-grouped. For example, 1500
            // documents prints as "1.500".
            this.CANTIDAD_DOCUMENTOS_INGRESOS.TextFormat = new StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.CANTIDAD_DOCUMENTOS_INGRESOS.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion CANTIDAD_DOCUMENTOS_INGRESOS

            #region HorizontalLinePrimitive1

            this.HorizontalLinePrimitive1 = new Stimulsoft.Report.Components.StiHorizontalLinePrimitive();
            // This rule sits at the very top of the footer (Y 0), separating the last data row
            // from the totals. It is 0.0254 high, a hairline, like HorizontalLinePrimitive2.
            this.HorizontalLinePrimitive1.ClientRectangle = new RectangleD(0, 0, 27.6, 0.0254);
            this.HorizontalLinePrimitive1.Color = System.Drawing.Color.Black;
            this.HorizontalLinePrimitive1.Guid = "22a83ac88538454fa629f8cdefc52a99";
            this.HorizontalLinePrimitive1.Name = "HorizontalLinePrimitive1";
            this.HorizontalLinePrimitive1.EndCap = new StiCap(10, StiCapStyle.None, 10, true, System.Drawing.Color.Black);
            this.HorizontalLinePrimitive1.Interaction = null;
            this.HorizontalLinePrimitive1.StartCap = new StiCap(10, StiCapStyle.None, 10, true, System.Drawing.Color.Black);

            #endregion HorizontalLinePrimitive1
            this.FooterBand1.Interaction = null;

            #endregion FooterBand1

            #region Page2

            this.Page2.ExcelSheetValue = null;
            this.Page2.Interaction = null;
            // The same 1-unit margins as Page1, giving the 27.7 x 19 printable area the bands of
            // this page are sized to.
            this.Page2.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
            this.Page2_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            this.Page2_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            this.Page2_Watermark.Image = null;
            this.Page2_Watermark.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(50, 0, 0, 0));

            #endregion Page2

            #region Page3

            // Page3 repeats Page2's page settings: A4 landscape, the same header geometry and the
            // same title position. Changing the page size on one page and not the other gives
            // pages of different sizes in the same report.
            this.Page3 = new Stimulsoft.Report.Components.StiPage();

            #region Page3.Events

            // Page3_Conditions runs before each rendering of Page3, just as Page2_Conditions does
            // for Page2.
            this.Page3.BeforePrint += new System.EventHandler(this.Page3_Conditions);

            #endregion Page3.Events

            this.Page3.Guid = "b1856257206046139dbc13d9fc6860c2";
            this.Page3.Name = "Page3";
            this.Page3.Orientation = Stimulsoft.Report.Components.StiPageOrientation.Landscape;
            this.Page3.PageHeight = 21;
            this.Page3.PageWidth = 29.7;
            this.Page3.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 2, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Page3.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);

            #endregion Page3

            #region PageHeaderBand3

            this.PageHeaderBand3 = new Stimulsoft.Report.Components.StiPageHeaderBand();
            // The same position and height as PageHeaderBand2, so both pages start their content
            // at the same Y.
            this.PageHeaderBand3.ClientRectangle = new RectangleD(0, 0.4, 27.7, 3.2);
            this.PageHeaderBand3.Guid = "0c6a89bc889f48aea1864d18a2dc1c70";
            this.PageHeaderBand3.Name = "PageHeaderBand3";
            this.PageHeaderBand3.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.PageHeaderBand3.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);

            #region Text77

            this.Text77 = new Stimulsoft.Report.Components.StiText();

            #region Text77.Events

            Text77.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text77__GetValue);

            #endregion Text77.Events

            // Text77 is 6.6 wide, slightly narrower than Text9's 6.71 on Page2. Their centred
            // titles therefore do not sit at exactly the same centre.
            this.Text77.ClientRectangle = new RectangleD(9.6, 1.4, 6.6, 0.92);
            this.Text77.Guid = "0a60c3c59136438aa68a333728bc70a9";
            this.Text77.HorAlignment = StiTextHorAlignment.Center;
            this.Text77.Name = "Text77";
            this.Text77.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text77.VertAlignment = StiVertAlignment.Center;
            this.Text77.Border = new StiBorder(StiBorderSides.Bottom, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text77.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text77.Font = new System.Drawing.Font("Arial", 18F, System.Drawing.FontStyle.Bold);
            this.Text77.Indicator = null;
            this.Text77.Interaction = null;
            this.Text77.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text77.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this.Text77.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text77

            #region Text78

            this.Text78 = new Stimulsoft.Report.Components.StiText();

            #region Text78.Events

            Text78.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text78__GetValue);

            #endregion Text78.Events

            this.Text78.ClientRectangle = new RectangleD(20.2, 1.6, 7.4, 0.4);
            // Disabled like Text10. It is not printed, although its value handler stays attached.
            this.Text78.Enabled = false;
            this.Text78.Guid = "df2f63d67733444494f3351d5c416277";
            this.Text78.HorAlignment = StiTextHorAlignment.Right;
            this.Text78.Name = "Text78";
            this.Text78.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text78.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text78.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text78.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
            this.Text78.Indicator = null;
            this.Text78.Interaction = null;
            this.Text78.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text78.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 183, 117, 64));
            this.Text78.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text78

            #region Text81

            this.Text81 = new Stimulsoft.Report.Components.StiText();

            #region Text81.Events

            Text81.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text81__GetValue);

            #endregion Text81.Events

            this.Text81.ClientRectangle = new RectangleD(10, 2.4, 1.6, 0.4);
            this.Text81.Guid = "b53a36d2dbe149fa868160e98f22f29c";
            this.Text81.Name = "Text81";
            this.Text81.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text81.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text81.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text81.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text81.Indicator = null;
            this.Text81.Interaction = null;
            this.Text81.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text81.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this.Text81.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text81

            #region Text82

            this.Text82 = new Stimulsoft.Report.Components.StiText();

            #region Text82.Events

            Text82.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text82__GetValue);

            #endregion Text82.Events

            // Text82 is 0.2 wide, half of Text14's 0.4 in the matching slot on Page2. A value
            // longer than about one character may not fit.
            this.Text82.ClientRectangle = new RectangleD(13.4, 2.4, 0.2, 0.4);
            this.Text82.Guid = "5fba744ac31a4ccc8910931433e8f1a6";
            this.Text82.HorAlignment = StiTextHorAlignment.Right;
            this.Text82.Name = "Text82";
            this.Text82.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text82.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(255, 193, 152, 89), 1, StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text82.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text82.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text82.Indicator = null;
            this.Text82.Interaction = null;
            this.Text82.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text82.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(255, 193, 152, 89));
            this.Text82.TextOptions = new StiTextOptions(false, false, false, 0, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);

            #endregion Text82
            // InitializeComponent3 has to run last here. The rest of PageHeaderBand3 and the later
            // parts of the report are set up there, and the PageHeaderBand3 region only closes
            // after that call.
            this.InitializeComponent3();

            #endregion PageHeaderBand3
        }
    }
}
