namespace Reports
{
    using System;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Events;

    public partial class Report : StiReport
    {
        #region StiReport Designer generated code - do not modify
		#region Component declarations
		/// <summary>
		/// Creates and styles the components of the Ctacte and Marcas pages. Initialization
		/// continues in InitializeComponent3, which is called at the very end so that every
		/// component created here already exists when it runs.
		/// </summary>
		public void InitializeComponent2()
		{
			#region Page Header Band 6
			// Text151–153 use the same rectangles as Text93, Text100 and Text106 on the Marcas
			// page header, so both pages print their header lines in the same places.
			this.Text151 = new Stimulsoft.Report.Components.StiText();
			this.Text152 = new Stimulsoft.Report.Components.StiText();
			this.Text153 = new Stimulsoft.Report.Components.StiText();
			#endregion Page Header Band 6
			#region Page Footer Band 6
			this.PageFooterBand6 = new Stimulsoft.Report.Components.StiPageFooterBand();
			this.Text154 = new Stimulsoft.Report.Components.StiText();
			#endregion Page Footer Band 6
			#region Header Band 6
			// The titles in HeaderBand6 line up with the cells in DataBand6. Each title shares its
			// X and width with one data cell, so changing one means changing its partner.
			this.HeaderBand6 = new Stimulsoft.Report.Components.StiHeaderBand();
			this.Text160 = new Stimulsoft.Report.Components.StiText();
			this.Text161 = new Stimulsoft.Report.Components.StiText();
			this.Text162 = new Stimulsoft.Report.Components.StiText();
			this.Text163 = new Stimulsoft.Report.Components.StiText();
			this.Text164 = new Stimulsoft.Report.Components.StiText();
			this.Text165 = new Stimulsoft.Report.Components.StiText();
			this.Text166 = new Stimulsoft.Report.Components.StiText();
			this.Text167 = new Stimulsoft.Report.Components.StiText();
			#endregion Header Band 6
			#region DataBand 6
			this.DataBand6 = new Stimulsoft.Report.Components.StiDataBand();
			this.Text168 = new Stimulsoft.Report.Components.StiText();
			this.Text169 = new Stimulsoft.Report.Components.StiText();
			this.Text170 = new Stimulsoft.Report.Components.StiText();
			this.Text171 = new Stimulsoft.Report.Components.StiText();
			this.Text172 = new Stimulsoft.Report.Components.StiText();
			this.Text173 = new Stimulsoft.Report.Components.StiText();
			this.Text174 = new Stimulsoft.Report.Components.StiText();
			this.Text176 = new Stimulsoft.Report.Components.StiText();
			#endregion DataBand 6
			#region Page
			// The watermark is set up further down; only its object is created here.
			this.Ctacte_Watermark = new Stimulsoft.Report.Components.StiWatermark();
			#endregion Page
			#region Marcas
			// Marcas is the landscape page. Its bands are 26.9 wide instead of the 20.6 used on
			// Ctacte.
			this.Marcas = new Stimulsoft.Report.Components.StiPage();
			this.PageHeaderBand5 = new Stimulsoft.Report.Components.StiPageHeaderBand();
			this.Text89 = new Stimulsoft.Report.Components.StiText();
			this.Text90 = new Stimulsoft.Report.Components.StiText();
			this.Text91 = new Stimulsoft.Report.Components.StiText();
			this.Text92 = new Stimulsoft.Report.Components.StiText();
			this.Text93 = new Stimulsoft.Report.Components.StiText();
			this.Text100 = new Stimulsoft.Report.Components.StiText();
			this.Text106 = new Stimulsoft.Report.Components.StiText();
			this.PageFooterBand5 = new Stimulsoft.Report.Components.StiPageFooterBand();
			this.Text109 = new Stimulsoft.Report.Components.StiText();
			this.Text111 = new Stimulsoft.Report.Components.StiText();
			this.Text112 = new Stimulsoft.Report.Components.StiText();
			this.Text113 = new Stimulsoft.Report.Components.StiText();
			this.Text114 = new Stimulsoft.Report.Components.StiText();
			this.HeaderBand5 = new Stimulsoft.Report.Components.StiHeaderBand();
			this.Text115 = new Stimulsoft.Report.Components.StiText();
			this.Text116 = new Stimulsoft.Report.Components.StiText();
			this.Text117 = new Stimulsoft.Report.Components.StiText();
			this.Text118 = new Stimulsoft.Report.Components.StiText();
			this.Text119 = new Stimulsoft.Report.Components.StiText();
			this.Text120 = new Stimulsoft.Report.Components.StiText();
			this.Text121 = new Stimulsoft.Report.Components.StiText();
			this.Text122 = new Stimulsoft.Report.Components.StiText();
			this.Text133 = new Stimulsoft.Report.Components.StiText();
			this.Text134 = new Stimulsoft.Report.Components.StiText();
			this.Text135 = new Stimulsoft.Report.Components.StiText();
			this.Text136 = new Stimulsoft.Report.Components.StiText();
			this.Text123 = new Stimulsoft.Report.Components.StiText();
			this.Text137 = new Stimulsoft.Report.Components.StiText();
			this.Text138 = new Stimulsoft.Report.Components.StiText();
			this.Text139 = new Stimulsoft.Report.Components.StiText();
			this.DataBand5 = new Stimulsoft.Report.Components.StiDataBand();
			this.Text124 = new Stimulsoft.Report.Components.StiText();
			this.Text125 = new Stimulsoft.Report.Components.StiText();
			#endregion Marcas
			#region Page And DataBand 6
			//
			// Text150
			//
			this.Text150.Indicator = null;
			this.Text150.Interaction = null;
			this.Text150.Margins = new StiMargins(0, 0, 0, 0);
			this.Text150.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text150.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text151
			//
			this.Text151.ClientRectangle = new RectangleD(0, 1.2, 11.8, 0.6);
			// Text151 sits at the same offset as Text93 and also carries the same Guid string.
			this.Text151.Guid = "00e3fd3697554323a9a513b9cdd4644c";
			this.Text151.Name = "Text151";
			this.Text151.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text151__GetValue);
			this.Text151.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text151.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text151.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text151.Font = new System.Drawing.Font("Arial", 8F);
			this.Text151.Indicator = null;
			this.Text151.Interaction = null;
			this.Text151.Margins = new StiMargins(0, 0, 0, 0);
			this.Text151.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text151.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text152
			//
			this.Text152.ClientRectangle = new RectangleD(0, 0.8, 8.8, 0.4);
			this.Text152.Guid = "1549d7cd191d4ed6b121fcba1a7caca2";
			this.Text152.Name = "Text152";
			this.Text152.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text152__GetValue);
			this.Text152.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text152.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text152.Font = new System.Drawing.Font("Arial", 8F);
			this.Text152.Indicator = null;
			this.Text152.Interaction = null;
			this.Text152.Margins = new StiMargins(0, 0, 0, 0);
			this.Text152.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text152.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text153
			//
			this.Text153.ClientRectangle = new RectangleD(0, 1.6, 8.8, 0.4);
			this.Text153.Guid = "6bc4b46c963a4330a7ff774a65937f77";
			this.Text153.Name = "Text153";
			this.Text153.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text153__GetValue);
			this.Text153.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text153.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text153.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text153.Font = new System.Drawing.Font("Arial", 8F);
			this.Text153.Indicator = null;
			this.Text153.Interaction = null;
			this.Text153.Margins = new StiMargins(0, 0, 0, 0);
			this.Text153.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text153.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// PageHeaderBand6
			//
			this.PageHeaderBand6.Guid = null;
			this.PageHeaderBand6.Interaction = null;
			//
			// PageFooterBand6
			//
			this.PageFooterBand6.ClientRectangle = new RectangleD(0, 24.9, 20.6, 2);
			this.PageFooterBand6.Name = "PageFooterBand6";
			this.PageFooterBand6.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.PageFooterBand6.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			//
			// Text154
			//
			this.Text154.ClientRectangle = new RectangleD(8, 1.3, 4.2, 0.4);
			this.Text154.Name = "Text154";
			this.Text154.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text154__GetValue);
			this.Text154.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			// The border colour is Transparent here, while most fields use Black. With no sides
			// drawn, neither colour shows.
			this.Text154.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Transparent, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text154.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text154.Font = new System.Drawing.Font("Arial", 8F);
			this.Text154.Guid = null;
			this.Text154.Indicator = null;
			this.Text154.Interaction = null;
			this.Text154.Margins = new StiMargins(0, 0, 0, 0);
			this.Text154.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text154.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// PageFooterBand6
			//
			this.PageFooterBand6.Guid = null;
			this.PageFooterBand6.Interaction = null;
			//
			// HeaderBand6
			//
			this.HeaderBand6.ClientRectangle = new RectangleD(0, 4.2, 20.6, 1);
			this.HeaderBand6.Name = "HeaderBand6";
			// PrintIfEmpty keeps the column titles on the page even when the stored procedure
			// returns no rows.
			this.HeaderBand6.PrintIfEmpty = true;
			this.HeaderBand6.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.HeaderBand6.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			//
			// Text160
			//
			this.Text160.ClientRectangle = new RectangleD(12.4, 0.2, 2.6, 0.8);
			this.Text160.Guid = "08ad5fc082334ee495deac34125f24ab";
			this.Text160.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text160.Name = "Text160";
			this.Text160.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text160__GetValue);
			this.Text160.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text160.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			// Header titles share one palette. The border and text use ARGB 255,193,152,89, and
			// the fill uses 255,242,234,221. Keep all the title cells consistent when changing any
			// of these.
			this.Text160.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text160.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text160.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text160.Indicator = null;
			this.Text160.Interaction = null;
			this.Text160.Margins = new StiMargins(0, 0, 0, 0);
			this.Text160.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text160.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text161
			//
			this.Text161.ClientRectangle = new RectangleD(10.2, 0.2, 2.2, 0.8);
			this.Text161.Guid = "4b8825b63d3344a5a8d73ecdd8090f38";
			this.Text161.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text161.Name = "Text161";
			this.Text161.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text161__GetValue);
			this.Text161.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text161.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text161.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text161.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text161.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text161.Indicator = null;
			this.Text161.Interaction = null;
			this.Text161.Margins = new StiMargins(0, 0, 0, 0);
			this.Text161.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text161.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text162
			//
			this.Text162.ClientRectangle = new RectangleD(7, 0.2, 3.2, 0.8);
			this.Text162.Guid = "2c55f503499748e1b3b714337f407aae";
			this.Text162.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text162.Name = "Text162";
			this.Text162.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text162__GetValue);
			this.Text162.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text162.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text162.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text162.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text162.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text162.Indicator = null;
			this.Text162.Interaction = null;
			this.Text162.Margins = new StiMargins(0, 0, 0, 0);
			this.Text162.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text162.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text163
			//
			this.Text163.ClientRectangle = new RectangleD(4.2, 0.2, 2.8, 0.8);
			this.Text163.Guid = "a2d297d504944f328c7268a01ba4bc85";
			this.Text163.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text163.Name = "Text163";
			this.Text163.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text163__GetValue);
			this.Text163.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text163.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text163.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text163.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text163.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text163.Indicator = null;
			this.Text163.Interaction = null;
			this.Text163.Margins = new StiMargins(0, 0, 0, 0);
			this.Text163.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text163.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text164
			//
			this.Text164.ClientRectangle = new RectangleD(2, 0.2, 2.2, 0.8);
			this.Text164.Guid = "ebf1d97aa08f47f0876150294a6e55dc";
			this.Text164.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text164.Name = "Text164";
			this.Text164.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text164__GetValue);
			this.Text164.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text164.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text164.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text164.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text164.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text164.Indicator = null;
			this.Text164.Interaction = null;
			this.Text164.Margins = new StiMargins(0, 0, 0, 0);
			this.Text164.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text164.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text165
			//
			this.Text165.ClientRectangle = new RectangleD(0, 0.2, 2, 0.8);
			this.Text165.Guid = "3e396825435e4cae9dd9d288b9224c2f";
			this.Text165.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text165.Name = "Text165";
			this.Text165.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text165__GetValue);
			this.Text165.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text165.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text165.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text165.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text165.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text165.Indicator = null;
			this.Text165.Interaction = null;
			this.Text165.Margins = new StiMargins(0, 0, 0, 0);
			this.Text165.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text165.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text166
			//
			this.Text166.ClientRectangle = new RectangleD(17.8, 0.2, 2.6, 0.8);
			this.Text166.Guid = "6e92258097484f398fc40200d1855c5a";
			this.Text166.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text166.Name = "Text166";
			this.Text166.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text166__GetValue);
			this.Text166.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text166.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text166.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text166.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text166.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text166.Indicator = null;
			this.Text166.Interaction = null;
			this.Text166.Margins = new StiMargins(0, 0, 0, 0);
			this.Text166.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			// The third StiTextOptions argument (word wrap) is true only for this Ctacte title, so
			// a long caption breaks onto a second line inside the 0.8 height instead of being cut
			// off.
			this.Text166.TextOptions = new StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text167
			//
			this.Text167.ClientRectangle = new RectangleD(15, 0.2, 2.8, 0.8);
			this.Text167.Guid = "79dfc56012bc42ecb4851c5a9bd767b2";
			this.Text167.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text167.Name = "Text167";
			this.Text167.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text167__GetValue);
			this.Text167.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text167.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text167.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text167.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text167.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text167.Indicator = null;
			this.Text167.Interaction = null;
			this.Text167.Margins = new StiMargins(0, 0, 0, 0);
			this.Text167.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text167.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// HeaderBand6
			//
			this.HeaderBand6.Guid = null;
			this.HeaderBand6.Interaction = null;
			//
			// DataBand6
			//
			this.DataBand6.CanShrink = true;
			this.DataBand6.ClientRectangle = new RectangleD(0, 6, 20.6, 0.8);
			// Rows come from this data source name. Renaming the stored procedure in the
			// dictionary without changing this string leaves the band with no data.
			this.DataBand6.DataSourceName = "sp_conTestDatosCtacteComprobantes";
			this.DataBand6.FilterOn = false;
			this.DataBand6.Name = "DataBand6";
			// An empty Sort array keeps rows in the order the data source returns them.
			this.DataBand6.Sort = new string[0];
			this.DataBand6.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.DataBand6.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.DataBand6.BusinessObjectGuid = null;
			//
			// Text168
			//
			this.Text168.ClientRectangle = new RectangleD(0, 0.2, 2, 0.4);
			this.Text168.Guid = "7f35b25291b3405eb96d8a4a6730adc9";
			this.Text168.Name = "Text168";
			this.Text168.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text168__GetValue);
			// DataColumn cells print a field of the current row. Text170 is the only Expression
			// cell in this band.
			this.Text168.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
			// The border colour matches the header palette, but no sides are drawn, so rows print
			// without cell lines.
			this.Text168.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text168.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			// Data cells use 7 pt, one point smaller than the 8 pt bold titles above them.
			this.Text168.Font = new System.Drawing.Font("Arial", 7F);
			this.Text168.Indicator = null;
			this.Text168.Interaction = null;
			this.Text168.Margins = new StiMargins(0, 0, 0, 0);
			this.Text168.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text168.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text169
			//
			this.Text169.ClientRectangle = new RectangleD(2, 0.2, 2.2, 0.4);
			this.Text169.Guid = "c1b9c69dbbe44e37a53ded86f89e4cc0";
			this.Text169.Name = "Text169";
			this.Text169.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text169__GetValue);
			this.Text169.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
			this.Text169.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text169.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text169.Font = new System.Drawing.Font("Arial", 7F);
			this.Text169.Indicator = null;
			this.Text169.Interaction = null;
			this.Text169.Margins = new StiMargins(0, 0, 0, 0);
			this.Text169.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text169.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text170
			//
			this.Text170.ClientRectangle = new RectangleD(4.2, 0.2, 2.8, 0.4);
			this.Text170.Guid = "690d8d00ef734ccc99f7f7379ec00a5d";
			this.Text170.Name = "Text170";
			this.Text170.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text170__GetValue);
			this.Text170.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text170.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text170.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text170.Font = new System.Drawing.Font("Arial", 7F);
			this.Text170.Indicator = null;
			this.Text170.Interaction = null;
			this.Text170.Margins = new StiMargins(0, 0, 0, 0);
			this.Text170.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text170.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text171
			//
			this.Text171.ClientRectangle = new RectangleD(7, 0.2, 3.2, 0.4);
			this.Text171.Guid = "89c2f1ec669543a49db024a793782e19";
			this.Text171.Name = "Text171";
			this.Text171.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text171__GetValue);
			this.Text171.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
			this.Text171.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text171.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text171.Font = new System.Drawing.Font("Arial", 7F);
			this.Text171.Indicator = null;
			this.Text171.Interaction = null;
			this.Text171.Margins = new StiMargins(0, 0, 0, 0);
			this.Text171.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text171.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text172
			//
			this.Text172.ClientRectangle = new RectangleD(10.2, 0.2, 2.2, 0.4);
			this.Text172.Guid = "93cb2c4eeb8544569430717354b15fab";
			this.Text172.Name = "Text172";
			this.Text172.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text172__GetValue);
			this.Text172.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
			this.Text172.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text172.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text172.Font = new System.Drawing.Font("Arial", 7F);
			this.Text172.Indicator = null;
			this.Text172.Interaction = null;
			this.Text172.Margins = new StiMargins(0, 0, 0, 0);
			this.Text172.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text172.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text173
			//
			this.Text173.ClientRectangle = new RectangleD(12.4, 0.2, 2.6, 0.4);
			this.Text173.Guid = "86165909168a4947ad0990b5e6790844";
			this.Text173.Name = "Text173";
			this.Text173.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text173__GetValue);
			this.Text173.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
			this.Text173.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text173.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text173.Font = new System.Drawing.Font("Arial", 7F);
			this.Text173.Indicator = null;
			this.Text173.Interaction = null;
			this.Text173.Margins = new StiMargins(0, 0, 0, 0);
			this.Text173.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text173.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text174
			//
			this.Text174.ClientRectangle = new RectangleD(15, 0.2, 2.8, 0.4);
			this.Text174.Guid = "77b413850481456fb8254f95226e99a6";
			this.Text174.Name = "Text174";
			this.Text174.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text174__GetValue);
			this.Text174.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
			this.Text174.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text174.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text174.Font = new System.Drawing.Font("Arial", 7F);
			this.Text174.Indicator = null;
			this.Text174.Interaction = null;
			this.Text174.Margins = new StiMargins(0, 0, 0, 0);
			this.Text174.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text174.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text176
			//
			this.Text176.ClientRectangle = new RectangleD(17.8, 0.2, 2.6, 0.4);
			this.Text176.Guid = "28becfab12df45d88ea5266207175f26";
			this.Text176.Name = "Text176";
			this.Text176.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text176__GetValue);
			this.Text176.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
			this.Text176.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text176.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text176.Font = new System.Drawing.Font("Arial", 7F);
			this.Text176.Indicator = null;
			this.Text176.Interaction = null;
			this.Text176.Margins = new StiMargins(0, 0, 0, 0);
			this.Text176.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text176.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// DataBand6
			//
			this.DataBand6.DataRelationName = null;
			this.DataBand6.Guid = null;
			this.DataBand6.Interaction = null;
			this.DataBand6.MasterComponent = null;
			//
			// Ctacte
			//
			this.Ctacte.ExcelSheetValue = null;
			this.Ctacte.Interaction = null;
			// A 0.5 margin on every side. The 20.6 band width is the printable width inside these
			// margins.
			this.Ctacte.Margins = new StiMargins(0.5, 0.5, 0.5, 0.5);
			//
			// Ctacte_Watermark
			//
			this.Ctacte_Watermark.Font = new System.Drawing.Font("Arial", 100F);
			this.Ctacte_Watermark.Image = null;
			this.Ctacte_Watermark.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(50)), ((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0))));
			#endregion Page And DataBand 6
			#region Page And Header Band 5
			//
			// Marcas
			//
			this.Marcas.Guid = "f3d3bb8f49354c84ae27c396abb1e401";
			this.Marcas.Name = "Marcas";
			// Landscape Letter: PageWidth 27.9 and PageHeight 21.6 are the portrait 21.6 × 27.9
			// sheet turned sideways.
			this.Marcas.Orientation = Stimulsoft.Report.Components.StiPageOrientation.Landscape;
			this.Marcas.PageHeight = 21.6;
			this.Marcas.PageWidth = 27.9;
			this.Marcas.PaperSize = System.Drawing.Printing.PaperKind.Letter;
			// This page border is 2 wide, unlike the 1 used on bands, but no sides are drawn.
			this.Marcas.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 2, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Marcas.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			//
			// PageHeaderBand5
			//
			this.PageHeaderBand5.CanShrink = true;
			// The header starts at 0.4 and ends at 3.4, which leaves the 4.2 start of HeaderBand5
			// clear.
			this.PageHeaderBand5.ClientRectangle = new RectangleD(0, 0.4, 26.9, 3);
			this.PageHeaderBand5.Name = "PageHeaderBand5";
			this.PageHeaderBand5.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.PageHeaderBand5.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			//
			// Text89
			//
			this.Text89.ClientRectangle = new RectangleD(0, 2.2, 20.6, 0.6);
			this.Text89.Guid = "84928d485f3445b08227ee70692e7851";
			this.Text89.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text89.Name = "Text89";
			this.Text89.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text89__GetValue);
			this.Text89.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text89.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text89.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text89.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text89.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
			this.Text89.Indicator = null;
			this.Text89.Interaction = null;
			this.Text89.Margins = new StiMargins(0, 0, 0, 0);
			this.Text89.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text89.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text90
			//
			this.Text90.ClientRectangle = new RectangleD(15, 0, 5.6, 0.4);
			this.Text90.Guid = "a52236983ea94586914131cdbca32233";
			this.Text90.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			this.Text90.Name = "Text90";
			this.Text90.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text90__GetValue);
			this.Text90.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text90.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text90.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text90.Font = new System.Drawing.Font("Arial", 9F);
			this.Text90.Indicator = null;
			this.Text90.Interaction = null;
			this.Text90.Margins = new StiMargins(0, 0, 0, 0);
			this.Text90.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(102)), ((System.Byte)(77)), ((System.Byte)(38))));
			// The "D" format prints the date in the long date pattern of the current culture.
			this.Text90.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiDateFormatService("D", " ");
			this.Text90.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text91
			//
			this.Text91.ClientRectangle = new RectangleD(0, 0, 7.4, 0.4);
			this.Text91.Guid = "d164dfa7bf9744b5b643ba3064ec75d2";
			this.Text91.Name = "Text91";
			this.Text91.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text91__GetValue);
			this.Text91.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text91.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text91.Font = new System.Drawing.Font("Arial", 8F);
			this.Text91.Indicator = null;
			this.Text91.Interaction = null;
			this.Text91.Margins = new StiMargins(0, 0, 0, 0);
			this.Text91.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text91.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text92
			//
			this.Text92.ClientRectangle = new RectangleD(0, 0.4, 12.2, 0.4);
			this.Text92.Guid = "d55862b9d7e64f8aad9f19882aa3eb53";
			this.Text92.Name = "Text92";
			this.Text92.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text92__GetValue);
			this.Text92.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text92.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text92.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text92.Font = new System.Drawing.Font("Arial", 8F);
			this.Text92.Indicator = null;
			this.Text92.Interaction = null;
			this.Text92.Margins = new StiMargins(0, 0, 0, 0);
			this.Text92.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text92.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text93
			//
			this.Text93.ClientRectangle = new RectangleD(0, 1.2, 11.8, 0.6);
			this.Text93.Guid = "00e3fd3697554323a9a513b9cdd4644c";
			this.Text93.Name = "Text93";
			this.Text93.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text93__GetValue);
			this.Text93.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text93.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text93.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text93.Font = new System.Drawing.Font("Arial", 8F);
			this.Text93.Indicator = null;
			this.Text93.Interaction = null;
			this.Text93.Margins = new StiMargins(0, 0, 0, 0);
			this.Text93.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text93.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text100
			//
			this.Text100.ClientRectangle = new RectangleD(0, 0.8, 8.8, 0.4);
			this.Text100.Guid = "1549d7cd191d4ed6b121fcba1a7caca2";
			this.Text100.Name = "Text100";
			this.Text100.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text100__GetValue);
			this.Text100.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text100.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text100.Font = new System.Drawing.Font("Arial", 8F);
			this.Text100.Indicator = null;
			this.Text100.Interaction = null;
			this.Text100.Margins = new StiMargins(0, 0, 0, 0);
			this.Text100.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text100.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text106
			//
			this.Text106.ClientRectangle = new RectangleD(0, 1.6, 8.8, 0.4);
			this.Text106.Guid = "6bc4b46c963a4330a7ff774a65937f77";
			this.Text106.Name = "Text106";
			this.Text106.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text106__GetValue);
			this.Text106.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text106.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text106.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text106.Font = new System.Drawing.Font("Arial", 8F);
			this.Text106.Indicator = null;
			this.Text106.Interaction = null;
			this.Text106.Margins = new StiMargins(0, 0, 0, 0);
			this.Text106.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text106.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// PageHeaderBand5
			//
			this.PageHeaderBand5.Guid = null;
			this.PageHeaderBand5.Interaction = null;
			//
			// PageFooterBand5
			//
			this.PageFooterBand5.ClientRectangle = new RectangleD(0, 18.6, 26.9, 2);
			this.PageFooterBand5.Name = "PageFooterBand5";
			this.PageFooterBand5.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.PageFooterBand5.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			//
			// Text109
			//
			this.Text109.ClientRectangle = new RectangleD(8, 1.3, 4.2, 0.4);
			this.Text109.Name = "Text109";
			this.Text109.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text109__GetValue);
			this.Text109.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text109.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Transparent, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text109.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text109.Font = new System.Drawing.Font("Arial", 8F);
			this.Text109.Guid = null;
			this.Text109.Indicator = null;
			this.Text109.Interaction = null;
			this.Text109.Margins = new StiMargins(0, 0, 0, 0);
			this.Text109.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text109.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text111
			//
			this.Text111.ClientRectangle = new RectangleD(24.6, 0.7, 2, 0.4);
			this.Text111.Guid = "76c5f4a6872549e89ffa92b951207c7c";
			this.Text111.Name = "Text111";
			this.Text111.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text111__GetValue);
			this.Text111.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text111.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text111.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text111.Font = new System.Drawing.Font("Arial", 7F);
			this.Text111.Indicator = null;
			this.Text111.Interaction = null;
			this.Text111.Margins = new StiMargins(0, 0, 0, 0);
			this.Text111.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text111.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text112
			//
			this.Text112.ClientRectangle = new RectangleD(24.6, 1.3, 2, 0.4);
			this.Text112.Guid = "b798e09ede3d459bb18cdf29cff72a55";
			this.Text112.Name = "Text112";
			this.Text112.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text112__GetValue);
			this.Text112.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text112.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text112.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text112.Font = new System.Drawing.Font("Arial", 7F);
			this.Text112.Indicator = null;
			this.Text112.Interaction = null;
			this.Text112.Margins = new StiMargins(0, 0, 0, 0);
			this.Text112.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text112.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text113
			//
			this.Text113.ClientRectangle = new RectangleD(23.4, 0.7, 1, 0.4);
			// All three icon items use CheckGreen with MoreThanOrEqual 0, so any value of
			// "Verdadero.response" at or above zero shows the same green check. The icon marks the
			// row and does not grade the value. The trailing nulls leave the icon set with three
			// items.
			this.Text113.Conditions.Add(new Stimulsoft.Report.Components.StiIconSetCondition("Verdadero.response", Stimulsoft.Report.Components.StiIconSet.SymbolsUncircled3, System.Drawing.ContentAlignment.MiddleCenter, new Stimulsoft.Report.Components.StiIconSetItem(Stimulsoft.Report.Components.StiIcon.CheckGreen, Stimulsoft.Report.Components.StiIconSetOperation.MoreThanOrEqual, Stimulsoft.Report.Components.StiIconSetValueType.Value, 0), new Stimulsoft.Report.Components.StiIconSetItem(Stimulsoft.Report.Components.StiIcon.CheckGreen, Stimulsoft.Report.Components.StiIconSetOperation.MoreThanOrEqual, Stimulsoft.Report.Components.StiIconSetValueType.Value, 0), new Stimulsoft.Report.Components.StiIconSetItem(Stimulsoft.Report.Components.StiIcon.CheckGreen, Stimulsoft.Report.Components.StiIconSetOperation.MoreThanOrEqual, Stimulsoft.Report.Components.StiIconSetValueType.Percent, 0), null, null));
			this.Text113.Guid = "e5a970743deb431387b9353cdc77f6af";
			this.Text113.Name = "Text113";
			// This cell has no GetValue handler attached, so only the icon condition gives it
			// content.
			this.Text113.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text113.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text113.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text113.Font = new System.Drawing.Font("Arial", 7F);
			this.Text113.Indicator = null;
			this.Text113.Interaction = null;
			this.Text113.Margins = new StiMargins(0, 0, 0, 0);
			this.Text113.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text113.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text114
			//
			this.Text114.ClientRectangle = new RectangleD(23.4, 1.3, 1, 0.4);
			// This condition has the same structure as Text113 but uses ExclamationYellow for
			// every item, so the icon stays yellow whatever non-negative value the expression
			// gives.
			this.Text114.Conditions.Add(new Stimulsoft.Report.Components.StiIconSetCondition("Verdadero.response", Stimulsoft.Report.Components.StiIconSet.SymbolsUncircled3, System.Drawing.ContentAlignment.MiddleCenter, new Stimulsoft.Report.Components.StiIconSetItem(Stimulsoft.Report.Components.StiIcon.ExclamationYellow, Stimulsoft.Report.Components.StiIconSetOperation.MoreThanOrEqual, Stimulsoft.Report.Components.StiIconSetValueType.Value, 0), new Stimulsoft.Report.Components.StiIconSetItem(Stimulsoft.Report.Components.StiIcon.ExclamationYellow, Stimulsoft.Report.Components.StiIconSetOperation.MoreThanOrEqual, Stimulsoft.Report.Components.StiIconSetValueType.Value, 0), new Stimulsoft.Report.Components.StiIconSetItem(Stimulsoft.Report.Components.StiIcon.ExclamationYellow, Stimulsoft.Report.Components.StiIconSetOperation.MoreThanOrEqual, Stimulsoft.Report.Components.StiIconSetValueType.Percent, 0), null, null));
			this.Text114.Guid = "b8885c7e522b4294ada66fb5d4d2e1d4";
			this.Text114.Name = "Text114";
			this.Text114.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text114.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text114.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text114.Font = new System.Drawing.Font("Arial", 7F);
			this.Text114.Indicator = null;
			this.Text114.Interaction = null;
			this.Text114.Margins = new StiMargins(0, 0, 0, 0);
			this.Text114.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text114.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// PageFooterBand5
			//
			this.PageFooterBand5.Guid = null;
			this.PageFooterBand5.Interaction = null;
			//
			// HeaderBand5
			//
			this.HeaderBand5.ClientRectangle = new RectangleD(0, 4.2, 26.9, 1);
			this.HeaderBand5.Name = "HeaderBand5";
			this.HeaderBand5.PrintIfEmpty = true;
			this.HeaderBand5.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.HeaderBand5.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			//
			// Text115
			//
			this.Text115.ClientRectangle = new RectangleD(17.2, 0.2, 1.8, 0.8);
			this.Text115.Guid = "69c100ea0dd84aafb73ea8429a06a1d6";
			this.Text115.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text115.Name = "Text115";
			this.Text115.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text115__GetValue);
			this.Text115.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text115.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text115.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text115.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text115.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text115.Indicator = null;
			this.Text115.Interaction = null;
			this.Text115.Margins = new StiMargins(0, 0, 0, 0);
			this.Text115.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text115.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text116
			//
			this.Text116.ClientRectangle = new RectangleD(8.6, 0.2, 2.2, 0.8);
			this.Text116.Guid = "08ad5fc082334ee495deac34125f24ab";
			this.Text116.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text116.Name = "Text116";
			this.Text116.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text116__GetValue);
			this.Text116.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text116.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text116.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text116.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text116.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text116.Indicator = null;
			this.Text116.Interaction = null;
			this.Text116.Margins = new StiMargins(0, 0, 0, 0);
			this.Text116.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text116.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text117
			//
			this.Text117.ClientRectangle = new RectangleD(7.2, 0.2, 1.4, 0.8);
			this.Text117.Guid = "4b8825b63d3344a5a8d73ecdd8090f38";
			this.Text117.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text117.Name = "Text117";
			this.Text117.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text117__GetValue);
			this.Text117.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text117.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text117.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text117.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text117.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text117.Indicator = null;
			this.Text117.Interaction = null;
			this.Text117.Margins = new StiMargins(0, 0, 0, 0);
			this.Text117.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text117.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text118
			//
			this.Text118.ClientRectangle = new RectangleD(4.6, 0.2, 2.6, 0.8);
			this.Text118.Guid = "2c55f503499748e1b3b714337f407aae";
			this.Text118.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text118.Name = "Text118";
			this.Text118.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text118__GetValue);
			this.Text118.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text118.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text118.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text118.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text118.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text118.Indicator = null;
			this.Text118.Interaction = null;
			this.Text118.Margins = new StiMargins(0, 0, 0, 0);
			this.Text118.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text118.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text119
			//
			this.Text119.ClientRectangle = new RectangleD(2.4, 0.2, 2.2, 0.8);
			this.Text119.Guid = "a2d297d504944f328c7268a01ba4bc85";
			this.Text119.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text119.Name = "Text119";
			this.Text119.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text119__GetValue);
			this.Text119.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text119.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text119.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text119.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text119.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text119.Indicator = null;
			this.Text119.Interaction = null;
			this.Text119.Margins = new StiMargins(0, 0, 0, 0);
			this.Text119.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text119.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text120
			//
			this.Text120.ClientRectangle = new RectangleD(1.4, 0.2, 1, 0.8);
			this.Text120.Guid = "ebf1d97aa08f47f0876150294a6e55dc";
			this.Text120.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text120.Name = "Text120";
			this.Text120.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text120__GetValue);
			this.Text120.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text120.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text120.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text120.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text120.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text120.Indicator = null;
			this.Text120.Interaction = null;
			this.Text120.Margins = new StiMargins(0, 0, 0, 0);
			this.Text120.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text120.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text121
			//
			this.Text121.ClientRectangle = new RectangleD(0, 0.2, 1.4, 0.8);
			this.Text121.Guid = "3e396825435e4cae9dd9d288b9224c2f";
			this.Text121.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text121.Name = "Text121";
			this.Text121.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text121__GetValue);
			this.Text121.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text121.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text121.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text121.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text121.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text121.Indicator = null;
			this.Text121.Interaction = null;
			this.Text121.Margins = new StiMargins(0, 0, 0, 0);
			this.Text121.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text121.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text122
			//
			this.Text122.ClientRectangle = new RectangleD(19, 0.2, 1.4, 0.8);
			this.Text122.Guid = "6e92258097484f398fc40200d1855c5a";
			this.Text122.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text122.Name = "Text122";
			this.Text122.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text122__GetValue);
			this.Text122.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text122.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text122.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text122.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text122.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text122.Indicator = null;
			this.Text122.Interaction = null;
			this.Text122.Margins = new StiMargins(0, 0, 0, 0);
			this.Text122.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			// The 1.4-wide titles Text122, Text134, Text136, Text137 and Text139 enable word wrap,
			// because their captions do not fit on one line at 8 pt bold. The wider titles leave
			// it off.
			this.Text122.TextOptions = new StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text133
			//
			this.Text133.ClientRectangle = new RectangleD(20.4, 0.2, 1.8, 0.8);
			this.Text133.Guid = "6dafca30c06249c7bdfaf64cf96db52b";
			this.Text133.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text133.Name = "Text133";
			this.Text133.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text133__GetValue);
			this.Text133.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text133.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text133.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text133.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text133.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text133.Indicator = null;
			this.Text133.Interaction = null;
			this.Text133.Margins = new StiMargins(0, 0, 0, 0);
			this.Text133.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text133.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text134
			//
			this.Text134.ClientRectangle = new RectangleD(22.2, 0.2, 1.4, 0.8);
			this.Text134.Guid = "70762e1fcc4345c2a80baa6eda944531";
			this.Text134.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text134.Name = "Text134";
			this.Text134.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text134__GetValue);
			this.Text134.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text134.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text134.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text134.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text134.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text134.Indicator = null;
			this.Text134.Interaction = null;
			this.Text134.Margins = new StiMargins(0, 0, 0, 0);
			this.Text134.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text134.TextOptions = new StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text135
			//
			this.Text135.ClientRectangle = new RectangleD(23.6, 0.2, 1.8, 0.8);
			this.Text135.Guid = "bbd835cff2324ae8bd14e550bedf069d";
			this.Text135.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text135.Name = "Text135";
			this.Text135.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text135__GetValue);
			this.Text135.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text135.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text135.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text135.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text135.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text135.Indicator = null;
			this.Text135.Interaction = null;
			this.Text135.Margins = new StiMargins(0, 0, 0, 0);
			this.Text135.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text135.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text136
			//
			this.Text136.ClientRectangle = new RectangleD(25.4, 0.2, 1.4, 0.8);
			this.Text136.Guid = "6b96fd73768846acaa27bd3cc4f107aa";
			this.Text136.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text136.Name = "Text136";
			this.Text136.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text136__GetValue);
			this.Text136.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text136.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text136.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text136.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text136.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text136.Indicator = null;
			this.Text136.Interaction = null;
			this.Text136.Margins = new StiMargins(0, 0, 0, 0);
			this.Text136.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text136.TextOptions = new StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text123
			//
			this.Text123.ClientRectangle = new RectangleD(14, 0.2, 1.8, 0.8);
			this.Text123.Guid = "2d739fc782984d8c8be777da6d4ddc24";
			this.Text123.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text123.Name = "Text123";
			this.Text123.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text123__GetValue);
			this.Text123.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text123.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text123.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text123.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text123.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text123.Indicator = null;
			this.Text123.Interaction = null;
			this.Text123.Margins = new StiMargins(0, 0, 0, 0);
			this.Text123.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text123.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text137
			//
			this.Text137.ClientRectangle = new RectangleD(15.8, 0.2, 1.4, 0.8);
			this.Text137.Guid = "57e6e3ba451a4cb0b10a2a162b81133a";
			this.Text137.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text137.Name = "Text137";
			this.Text137.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text137__GetValue);
			this.Text137.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text137.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text137.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text137.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text137.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text137.Indicator = null;
			this.Text137.Interaction = null;
			this.Text137.Margins = new StiMargins(0, 0, 0, 0);
			this.Text137.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text137.TextOptions = new StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text138
			//
			this.Text138.ClientRectangle = new RectangleD(10.8, 0.2, 1.8, 0.8);
			this.Text138.Guid = "b683b4014fc449cc85a79d3fb57d9d03";
			this.Text138.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text138.Name = "Text138";
			this.Text138.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text138__GetValue);
			this.Text138.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text138.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text138.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text138.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text138.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text138.Indicator = null;
			this.Text138.Interaction = null;
			this.Text138.Margins = new StiMargins(0, 0, 0, 0);
			this.Text138.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text138.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text139
			//
			this.Text139.ClientRectangle = new RectangleD(12.6, 0.2, 1.4, 0.8);
			this.Text139.Guid = "7bf9b82cc88741bf94eda9a0341ecdfe";
			this.Text139.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
			this.Text139.Name = "Text139";
			this.Text139.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text139__GetValue);
			this.Text139.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
			this.Text139.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			this.Text139.Border = new StiBorder(StiBorderSides.All, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text139.Brush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(242)), ((System.Byte)(234)), ((System.Byte)(221))));
			this.Text139.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
			this.Text139.Indicator = null;
			this.Text139.Interaction = null;
			this.Text139.Margins = new StiMargins(0, 0, 0, 0);
			this.Text139.TextBrush = new StiSolidBrush(System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))));
			this.Text139.TextOptions = new StiTextOptions(false, false, true, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// HeaderBand5
			//
			this.HeaderBand5.Guid = null;
			this.HeaderBand5.Interaction = null;
			//
			// DataBand5
			//
			this.DataBand5.CanShrink = true;
			this.DataBand5.ClientRectangle = new RectangleD(0, 6, 26.9, 0.8);
			// Brand rows come from this stored procedure name. It must match the data source
			// registered in the report dictionary.
			this.DataBand5.DataSourceName = "sp_conTestDatosMarcasComprobante";
			this.DataBand5.FilterOn = false;
			this.DataBand5.Name = "DataBand5";
			this.DataBand5.Sort = new string[0];
			this.DataBand5.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.DataBand5.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.DataBand5.BusinessObjectGuid = null;
			//
			// Text124
			//
			this.Text124.ClientRectangle = new RectangleD(0, 0.2, 1.4, 0.4);
			this.Text124.Guid = "7f35b25291b3405eb96d8a4a6730adc9";
			this.Text124.Name = "Text124";
			this.Text124.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text124__GetValue);
			this.Text124.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
			this.Text124.Border = new StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(193)), ((System.Byte)(152)), ((System.Byte)(89))), 1, Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4, new StiSolidBrush(System.Drawing.Color.Black), false);
			this.Text124.Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text124.Font = new System.Drawing.Font("Arial", 7F);
			this.Text124.Indicator = null;
			this.Text124.Interaction = null;
			this.Text124.Margins = new StiMargins(0, 0, 0, 0);
			this.Text124.TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
			this.Text124.TextOptions = new StiTextOptions(false, false, false, 0F, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
			//
			// Text125
			//
			this.Text125.ClientRectangle = new RectangleD(1.4, 0.2, 1, 0.4);
			this.Text125.Guid = "c1b9c69dbbe44e37a53ded86f89e4cc0";
			this.Text125.Name = "Text125";
			this.Text125.GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text125__GetValue);
			this.Text125.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
			#endregion Page And Header Band 5
			// Must remain the last statement, so later setup in InitializeComponent3 sees every
			// component created and configured above.
			this.InitializeComponent3();
		}
		#endregion Component declarations
		#endregion StiReport Designer generated code - do not modify
    }
}
