using System;
using Stimulsoft.Report.Events;
using System.Drawing;
namespace Reports
{
public partial class Report
{
/// <summary>
/// One of a chain of designer-generated setup steps. It finishes configuring components created
/// earlier, creates the footer fields, corner markers and boxes, sets up the main page, and assigns
/// each band and field its Page and Parent. It then hands off to InitializeComponent5. The steps
/// must run in the chain's order, because later steps use fields that earlier steps assign.
/// </summary>
public void InitializeComponent4()
{
			// Text66 is created in an earlier step of the chain, so only its remaining properties
			// are set here. Moving these lines ahead of that creation would dereference a null
			// field.
			this.Text66.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text66).Interaction = null;
			this.Text66.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text66.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			// This number format uses "." both as the decimal separator and as the group
			// separator. Text107, Text108 and Text124 use "," for the first argument instead, so
			// the footer cells do not all render numbers the same way.
			this.Text66.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text66.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			// This is a wide footer cell at the left edge, 4.7 units wide from x=0. CanGrow lets
			// it get taller when the system-variable text wraps, so long values are not clipped.
			this.Text67 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text67).CanGrow = true;
			((Stimulsoft.Report.Components.StiComponent)this.Text67).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D,0.2D,4.7D,0.7D);
			((Stimulsoft.Report.Components.StiComponent)this.Text67).Guid = "6a72810ca08b437eb5c5dcd0c08b9a81";
			((Stimulsoft.Report.StiBase)this.Text67).Name = "Text67";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text67).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text67__GetValue);
			// SystemVariables together with the GetValue handler means the shown text comes from
			// Text67__GetValue at render time, not from a fixed string.
			this.Text67.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			// The text is vertically centred in its 0.7-tall box. The neighbouring cells instead
			// use their own alignment or the default.
			this.Text67.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Center;
			// Border sides are None, so the colour, width and shadow arguments have no visible
			// effect. They only keep the constructor signature filled.
			this.Text67.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.Black,1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			// A transparent fill lets the boxes drawn by the rectangle primitives show through
			// behind the text.
			this.Text67.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text67.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text67.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text67).Interaction = null;
			// Zero inner margins let the text use the full cell width. With a width of only
			// 1.2–1.6, any padding would push right-aligned numbers into wrapping.
			this.Text67.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text67.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text67.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			// This is the top cell of a two-row stack at the right edge. Text69 is at y=0.2 and
			// Text68 at y=0.6, each 0.4 tall. The stack ends at x=25.2+1.6=26.8, which matches the
			// full width of RectanglePrimitive9.
			this.Text69 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text69).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(25.2D,0.2D,1.6D,0.4D);
			// Right alignment keeps page numbers or totals flush with the right edge at x=26.8.
			this.Text69.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text69).Name = "Text69";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text69).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text69__GetValue);
			this.Text69.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			// The border colour is set but never drawn, because the sides are None. The colour
			// argument is the same ARGB value that the rectangle primitives use for their lines.
			this.Text69.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text69.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text69.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			((Stimulsoft.Report.Components.StiComponent)this.Text69).Guid = null;
			this.Text69.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text69).Interaction = null;
			this.Text69.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text69.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text69.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text69.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			// This is the second row of the right-hand stack, directly under Text69 (0.2+0.4=0.6).
			this.Text68 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text68).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(25.2D,0.6D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text68).Guid = "c87c07fa8b5d42b28c7b9887bef601b3";
			this.Text68.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text68).Name = "Text68";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text68).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text68__GetValue);
			this.Text68.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text68.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text68.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text68.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text68.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text68).Interaction = null;
			this.Text68.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text68.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text68.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text68.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			// This is the middle cell of a three-row stack in the 1.2-wide column at x=4.8.
			// Text108 is at y=0.2, Text107 at 0.6 and Text124 at 1.0, and each is 0.4 tall, so the
			// stack fills 0.2–1.4.
			this.Text107 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text107).CanGrow = true;
			((Stimulsoft.Report.Components.StiComponent)this.Text107).CanShrink = true;
			((Stimulsoft.Report.Components.StiComponent)this.Text107).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.8D,0.6D,1.2D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text107).Guid = "e3cb7be27b7a45e8b14b62c3cac6a474";
			((Stimulsoft.Report.StiBase)this.Text107).Name = "Text107";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text107).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text107__GetValue);
			this.Text107.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			// Bottom alignment keeps the baseline in line across the three stacked rows, even when
			// a row grows.
			this.Text107.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Bottom;
			this.Text107.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.Black,1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text107.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text107.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text107.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text107).Interaction = null;
			this.Text107.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text107.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			// Here the first separator argument is ",", while the 1.6-wide cells use ".". Changing
			// one group without the other changes how the same number reads in neighbouring
			// columns.
			this.Text107.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,",",0,".",3,true,false," ");
			this.Text107.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			// This is the top row of the x=4.8 column stack.
			this.Text108 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text108).CanGrow = true;
			((Stimulsoft.Report.Components.StiComponent)this.Text108).CanShrink = true;
			((Stimulsoft.Report.Components.StiComponent)this.Text108).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.8D,0.2D,1.2D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text108).Guid = "59a67503ada34862b0388584a4314512";
			((Stimulsoft.Report.StiBase)this.Text108).Name = "Text108";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text108).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text108__GetValue);
			this.Text108.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text108.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Bottom;
			this.Text108.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.Black,1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text108.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text108.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text108.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text108).Interaction = null;
			this.Text108.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text108.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text108.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,",",0,".",3,true,false," ");
			this.Text108.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			// This is the bottom row of the x=4.8 column stack. It ends at y=1.4, the same height
			// where the EndPointPrimitives close their boxes.
			this.Text124 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text124).CanGrow = true;
			((Stimulsoft.Report.Components.StiComponent)this.Text124).CanShrink = true;
			((Stimulsoft.Report.Components.StiComponent)this.Text124).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.8D,1D,1.2D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text124).Guid = "d744e70447ae445db4129810420730ef";
			((Stimulsoft.Report.StiBase)this.Text124).Name = "Text124";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text124).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text124__GetValue);
			this.Text124.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text124.VertAlignment = Stimulsoft.Base.Drawing.StiVertAlignment.Bottom;
			this.Text124.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.Black,1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text124.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text124.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text124.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text124).Interaction = null;
			this.Text124.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text124.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text124.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,",",0,".",3,true,false," ");
			this.Text124.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			// Text125 through Text137 form one row at y=1.0. Each cell is 1.6 wide, and they start
			// at x=6 and step by 1.6: 6, 7.6, 9.2 … 25.2. The last cell ends at 25.2+1.6=26.8.
			// Widening a single cell without shifting the others would make them overlap.
			this.Text125 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text125).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text125).Guid = "c16f988862b7424da9db9dfcdd569d32";
			this.Text125.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text125).Name = "Text125";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text125).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text125__GetValue);
			this.Text125.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text125.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text125.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text125.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text125.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text125).Interaction = null;
			this.Text125.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text125.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text125.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text125.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text126 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text126).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text126).Guid = "300c3c3bd2f94ffc9069fa8168a0d5fd";
			this.Text126.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text126).Name = "Text126";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text126).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text126__GetValue);
			this.Text126.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text126.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text126.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text126.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text126.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text126).Interaction = null;
			this.Text126.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text126.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text126.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text126.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text127 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text127).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text127).Guid = "42ae05301e8a4177bcaa71fdf13ba811";
			this.Text127.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text127).Name = "Text127";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text127).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text127__GetValue);
			this.Text127.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text127.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text127.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text127.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text127.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text127).Interaction = null;
			this.Text127.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text127.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text127.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text127.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text128 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text128).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.8D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text128).Guid = "6729e49067a74b06902e9a896fb1a239";
			this.Text128.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text128).Name = "Text128";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text128).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text128__GetValue);
			this.Text128.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text128.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text128.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text128.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text128.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text128).Interaction = null;
			this.Text128.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text128.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text128.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text128.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text129 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text129).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.4D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text129).Guid = "843e90f334b54423a92f720ecd997bf4";
			this.Text129.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text129).Name = "Text129";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text129).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text129__GetValue);
			this.Text129.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text129.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text129.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text129.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text129.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text129).Interaction = null;
			this.Text129.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text129.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text129.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text129.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text130 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text130).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text130).Guid = "0438013b2a334ce7bb9d4e5df1533fcb";
			this.Text130.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text130).Name = "Text130";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text130).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text130__GetValue);
			this.Text130.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text130.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text130.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text130.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text130.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text130).Interaction = null;
			this.Text130.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text130.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text130.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text130.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text131 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text131).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.6D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text131).Guid = "d9251199d05047aeab678d995a48e6f5";
			this.Text131.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text131).Name = "Text131";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text131).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text131__GetValue);
			this.Text131.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text131.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text131.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text131.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text131.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text131).Interaction = null;
			this.Text131.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text131.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text131.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text131.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text132 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text132).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text132).Guid = "71fd10bdd59d4e7796a2e7ec28a4c573";
			this.Text132.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text132).Name = "Text132";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text132).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text132__GetValue);
			this.Text132.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text132.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text132.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text132.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text132.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text132).Interaction = null;
			this.Text132.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text132.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text132.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text132.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text133 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text133).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(18.8D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text133).Guid = "3f22f6fd0f4a49818d660c858a656512";
			this.Text133.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text133).Name = "Text133";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text133).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text133__GetValue);
			this.Text133.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text133.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text133.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text133.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text133.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text133).Interaction = null;
			this.Text133.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text133.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text133.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text133.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text134 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text134).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(20.4D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text134).Guid = "04fcd4df81b14e6aa1375f7cd05a664e";
			this.Text134.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text134).Name = "Text134";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text134).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text134__GetValue);
			this.Text134.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text134.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text134.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text134.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text134.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text134).Interaction = null;
			this.Text134.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text134.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text134.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text134.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text135 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text135).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text135).Guid = "80f1e63349d74b459be0a0e6b6d4eec5";
			this.Text135.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text135).Name = "Text135";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text135).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text135__GetValue);
			this.Text135.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text135.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text135.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text135.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text135.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text135).Interaction = null;
			this.Text135.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text135.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text135.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text135.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text136 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text136).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.6D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text136).Guid = "304efd208ef84a42a14c3f25319e31b2";
			this.Text136.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text136).Name = "Text136";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text136).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text136__GetValue);
			this.Text136.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text136.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text136.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text136.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text136.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text136).Interaction = null;
			this.Text136.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text136.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text136.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text136.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			this.Text137 = new Stimulsoft.Report.Components.StiText();
			((Stimulsoft.Report.Components.StiComponent)this.Text137).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(25.2D,1D,1.6D,0.4D);
			((Stimulsoft.Report.Components.StiComponent)this.Text137).Guid = "2f06187ebac64e89bbac54d21e4e4282";
			this.Text137.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
			((Stimulsoft.Report.StiBase)this.Text137).Name = "Text137";
			((Stimulsoft.Report.Components.StiSimpleText)this.Text137).GetValue += new Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text137__GetValue);
			this.Text137.Type = Stimulsoft.Report.Components.StiSystemTextType.SystemVariables;
			this.Text137.Border = new Stimulsoft.Base.Drawing.StiBorder(Stimulsoft.Base.Drawing.StiBorderSides.None,System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89))))),1D,Stimulsoft.Base.Drawing.StiPenStyle.Solid,false,4D,new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black),false);
			this.Text137.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
			this.Text137.Font = new System.Drawing.Font("Arial",7F,System.Drawing.FontStyle.Bold);
			this.Text137.Indicator = null;
			((Stimulsoft.Report.Components.StiComponent)this.Text137).Interaction = null;
			this.Text137.Margins = new Stimulsoft.Report.Components.StiMargins(0D,0D,0D,0D);
			this.Text137.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
			this.Text137.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1,".",0,".",3,true,false," ");
			this.Text137.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false,false,false,0F,System.Drawing.Text.HotkeyPrefix.None,System.Drawing.StringTrimming.None);
			// Each start/end point pair fixes the corners of one rectangle. ReferenceToGuid must
			// equal the Guid of the rectangle it belongs to, or the link between them is lost.
			// This pair refers to RectanglePrimitive9, which spans from (0, 0.2) to (26.8, 1.4) in
			// its band.
			this.StartPointPrimitive9 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive9).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D,0.2D,0D,0D);
			((Stimulsoft.Report.StiBase)this.StartPointPrimitive9).Name = "StartPointPrimitive9";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.StartPointPrimitive9).ReferenceToGuid = "5233e017bfba4fe790148202aff3c0af";
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive9).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive9).Interaction = null;
			// The end point sits at the opposite corner from its start point. Here that is 26.8
			// wide and 1.4−0.2=1.2 tall, which is the same width and height as
			// RectanglePrimitive9.
			this.EndPointPrimitive9 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive9).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(26.8D,1.4D,0D,0D);
			((Stimulsoft.Report.StiBase)this.EndPointPrimitive9).Name = "EndPointPrimitive9";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.EndPointPrimitive9).ReferenceToGuid = "5233e017bfba4fe790148202aff3c0af";
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive9).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive9).Interaction = null;
			// This pair refers to RectanglePrimitive11 and spans x 7.6–9.2, the width 1.6 of one
			// value column.
			this.StartPointPrimitive11 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive11).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6D,0.2D,0D,0D);
			((Stimulsoft.Report.StiBase)this.StartPointPrimitive11).Name = "StartPointPrimitive11";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.StartPointPrimitive11).ReferenceToGuid = "69178769178b4e1ab3b822f20c3348b7";
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive11).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive11).Interaction = null;
			this.EndPointPrimitive11 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive11).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(9.2D,1.4D,0D,0D);
			((Stimulsoft.Report.StiBase)this.EndPointPrimitive11).Name = "EndPointPrimitive11";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.EndPointPrimitive11).ReferenceToGuid = "69178769178b4e1ab3b822f20c3348b7";
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive11).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive11).Interaction = null;
			// This pair refers to RectanglePrimitive12 and spans x 10.8–12.4.
			this.StartPointPrimitive12 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive12).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.8D,0.2D,0D,0D);
			((Stimulsoft.Report.StiBase)this.StartPointPrimitive12).Name = "StartPointPrimitive12";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.StartPointPrimitive12).ReferenceToGuid = "8585c76562aa498f8d2f7a36fa609274";
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive12).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive12).Interaction = null;
			this.EndPointPrimitive12 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive12).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(12.4D,1.4D,0D,0D);
			((Stimulsoft.Report.StiBase)this.EndPointPrimitive12).Name = "EndPointPrimitive12";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.EndPointPrimitive12).ReferenceToGuid = "8585c76562aa498f8d2f7a36fa609274";
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive12).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive12).Interaction = null;
			// This pair refers to RectanglePrimitive13 and spans x 14–15.6.
			this.StartPointPrimitive13 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive13).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14D,0.2D,0D,0D);
			((Stimulsoft.Report.StiBase)this.StartPointPrimitive13).Name = "StartPointPrimitive13";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.StartPointPrimitive13).ReferenceToGuid = "4d9a8b04d8b549d890d591e544d69dbe";
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive13).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive13).Interaction = null;
			this.EndPointPrimitive13 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive13).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(15.6D,1.4D,0D,0D);
			((Stimulsoft.Report.StiBase)this.EndPointPrimitive13).Name = "EndPointPrimitive13";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.EndPointPrimitive13).ReferenceToGuid = "4d9a8b04d8b549d890d591e544d69dbe";
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive13).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive13).Interaction = null;
			// This pair refers to RectanglePrimitive14 and spans x 17.2–18.8.
			this.StartPointPrimitive14 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive14).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2D,0.2D,0D,0D);
			((Stimulsoft.Report.StiBase)this.StartPointPrimitive14).Name = "StartPointPrimitive14";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.StartPointPrimitive14).ReferenceToGuid = "3c595acd6fda449185e8f5c7729a83fd";
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive14).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive14).Interaction = null;
			this.EndPointPrimitive14 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive14).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(18.8D,1.4D,0D,0D);
			((Stimulsoft.Report.StiBase)this.EndPointPrimitive14).Name = "EndPointPrimitive14";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.EndPointPrimitive14).ReferenceToGuid = "3c595acd6fda449185e8f5c7729a83fd";
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive14).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive14).Interaction = null;
			// This pair refers to RectanglePrimitive15 and spans x 20.4–22.
			this.StartPointPrimitive15 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive15).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(20.4D,0.2D,0D,0D);
			((Stimulsoft.Report.StiBase)this.StartPointPrimitive15).Name = "StartPointPrimitive15";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.StartPointPrimitive15).ReferenceToGuid = "e2d6af7e36df4260a9f4ce62c0cf152f";
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive15).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive15).Interaction = null;
			this.EndPointPrimitive15 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive15).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(22D,1.4D,0D,0D);
			((Stimulsoft.Report.StiBase)this.EndPointPrimitive15).Name = "EndPointPrimitive15";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.EndPointPrimitive15).ReferenceToGuid = "e2d6af7e36df4260a9f4ce62c0cf152f";
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive15).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive15).Interaction = null;
			// This pair refers to RectanglePrimitive16 and spans x 23.6–25.2.
			this.StartPointPrimitive16 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive16).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.6D,0.2D,0D,0D);
			((Stimulsoft.Report.StiBase)this.StartPointPrimitive16).Name = "StartPointPrimitive16";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.StartPointPrimitive16).ReferenceToGuid = "26f67fe465164875b7ba681159977a99";
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive16).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive16).Interaction = null;
			this.EndPointPrimitive16 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive16).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(25.2D,1.4D,0D,0D);
			((Stimulsoft.Report.StiBase)this.EndPointPrimitive16).Name = "EndPointPrimitive16";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.EndPointPrimitive16).ReferenceToGuid = "26f67fe465164875b7ba681159977a99";
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive16).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive16).Interaction = null;
			// This pair refers to RectanglePrimitive10 and spans the narrower column x 4.8–6,
			// which is 1.2 wide. It is set up last, but its place in the sequence does not affect
			// the layout.
			this.StartPointPrimitive10 = new Stimulsoft.Report.Components.StiStartPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive10).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.8D,0.2D,0D,0D);
			((Stimulsoft.Report.StiBase)this.StartPointPrimitive10).Name = "StartPointPrimitive10";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.StartPointPrimitive10).ReferenceToGuid = "1db7baa869904b6e860f6386f638790a";
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive10).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.StartPointPrimitive10).Interaction = null;
			// The end point at (6, 1.4) closes the box at the right edge of the 1.2-wide column.
			this.EndPointPrimitive10 = new Stimulsoft.Report.Components.StiEndPointPrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive10).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(6D,1.4D,0D,0D);
			((Stimulsoft.Report.StiBase)this.EndPointPrimitive10).Name = "EndPointPrimitive10";
			((Stimulsoft.Report.Components.StiPointPrimitive)this.EndPointPrimitive10).ReferenceToGuid = "1db7baa869904b6e860f6386f638790a";
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive10).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.EndPointPrimitive10).Interaction = null;
			((Stimulsoft.Report.Components.StiComponent)this.GroupFooterBand1).Guid = null;
			((Stimulsoft.Report.Components.StiComponent)this.GroupFooterBand1).Interaction = null;
			// RectanglePrimitive1 through 8 form a second framed row at y=8, 1.6 tall, using the
			// same column grid as the footer. No point primitives in this step refer to their
			// Guids.
			this.RectanglePrimitive1 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive1).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D,8D,26.8D,1.6D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive1).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive1).Guid = "973b8f347c72450e8d65effc1c959682";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive1).Name = "RectanglePrimitive1";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive1).Interaction = null;
			// These boxes cover every other 1.6 column: 7.6, 10.8, 14, 17.2, 20.4 and 23.6. The
			// columns in between are left without their own frame, which gives alternating boxed
			// columns inside the full-width frame RectanglePrimitive1.
			this.RectanglePrimitive8 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive8).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.6D,8D,1.6D,1.6D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive8).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive8).Guid = "60b05534da0047de988a44d23c5bae05";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive8).Name = "RectanglePrimitive8";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive8).Interaction = null;
			this.RectanglePrimitive7 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive7).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(20.4D,8D,1.6D,1.6D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive7).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive7).Guid = "6ab5751ab2c74145ad62cc0dfd7a8773";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive7).Name = "RectanglePrimitive7";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive7).Interaction = null;
			this.RectanglePrimitive6 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive6).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2D,8D,1.6D,1.6D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive6).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive6).Guid = "9e281a95a6e542c7a7817513b5043fe0";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive6).Name = "RectanglePrimitive6";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive6).Interaction = null;
			this.RectanglePrimitive5 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive5).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14D,8D,1.6D,1.6D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive5).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive5).Guid = "92bd83adb6d943b18e8e0b6c8fd2f935";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive5).Name = "RectanglePrimitive5";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive5).Interaction = null;
			this.RectanglePrimitive4 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive4).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.8D,8D,1.6D,1.6D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive4).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive4).Guid = "bed1a076812e4944b03d8ccfb428d7b3";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive4).Name = "RectanglePrimitive4";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive4).Interaction = null;
			this.RectanglePrimitive3 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive3).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6D,8D,1.6D,1.6D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive3).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive3).Guid = "ee1d44a3b4fb417da62e3626884f194c";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive3).Name = "RectanglePrimitive3";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive3).Interaction = null;
			// This box covers the narrow 1.2 column at x=4.8 in the y=8 row, matching the footer's
			// x=4.8 stack.
			this.RectanglePrimitive2 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive2).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.8D,8D,1.2D,1.6D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive2).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive2).Guid = "00d5662de49041dd8d8bda4ebe0b0023";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive2).Name = "RectanglePrimitive2";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive2).Interaction = null;
			// Its Guid is the value that StartPointPrimitive9 and EndPointPrimitive9 refer to.
			// Changing either side on its own breaks the corner link. Its size, 26.8 × 1.2, equals
			// the span of those two points.
			this.RectanglePrimitive9 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive9).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0D,10.8D,26.8D,1.2D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive9).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive9).Guid = "5233e017bfba4fe790148202aff3c0af";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive9).Name = "RectanglePrimitive9";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive9).Interaction = null;
			// RectanglePrimitive11 to 16 and 10 repeat the alternating column boxes at y=10.8, 1.2
			// tall. Each one's Guid matches the ReferenceToGuid of the point pair with the same
			// number.
			this.RectanglePrimitive11 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive11).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(7.6D,10.8D,1.6D,1.2D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive11).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive11).Guid = "69178769178b4e1ab3b822f20c3348b7";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive11).Name = "RectanglePrimitive11";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive11).Interaction = null;
			this.RectanglePrimitive12 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive12).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.8D,10.8D,1.6D,1.2D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive12).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive12).Guid = "8585c76562aa498f8d2f7a36fa609274";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive12).Name = "RectanglePrimitive12";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive12).Interaction = null;
			this.RectanglePrimitive13 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive13).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14D,10.8D,1.6D,1.2D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive13).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive13).Guid = "4d9a8b04d8b549d890d591e544d69dbe";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive13).Name = "RectanglePrimitive13";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive13).Interaction = null;
			this.RectanglePrimitive14 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive14).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(17.2D,10.8D,1.6D,1.2D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive14).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive14).Guid = "3c595acd6fda449185e8f5c7729a83fd";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive14).Name = "RectanglePrimitive14";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive14).Interaction = null;
			this.RectanglePrimitive15 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive15).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(20.4D,10.8D,1.6D,1.2D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive15).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive15).Guid = "e2d6af7e36df4260a9f4ce62c0cf152f";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive15).Name = "RectanglePrimitive15";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive15).Interaction = null;
			this.RectanglePrimitive16 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive16).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(23.6D,10.8D,1.6D,1.2D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive16).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive16).Guid = "26f67fe465164875b7ba681159977a99";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive16).Name = "RectanglePrimitive16";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive16).Interaction = null;
			this.RectanglePrimitive10 = new Stimulsoft.Report.Components.StiRectanglePrimitive();
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive10).ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(4.8D,10.8D,1.2D,1.2D);
			((Stimulsoft.Report.Components.StiLinePrimitive)this.RectanglePrimitive10).Color = System.Drawing.Color.FromArgb(((int)(((byte)(255)))),((int)(((byte)(193)))),((int)(((byte)(152)))),((int)(((byte)(89)))));
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive10).Guid = "1db7baa869904b6e860f6386f638790a";
			((Stimulsoft.Report.StiBase)this.RectanglePrimitive10).Name = "RectanglePrimitive10";
			((Stimulsoft.Report.Components.StiComponent)this.RectanglePrimitive10).Interaction = null;
			// Principal is the page that every band and field below is attached to.
			this.Principal.ExcelSheetValue = null;
			((Stimulsoft.Report.Components.StiComponent)this.Principal).Interaction = null;
			// This sets a 0.5 margin on all four sides. The 26.8 content width used by the
			// full-width frames has to fit inside the page width minus 2×0.5.
			this.Principal.Margins = new Stimulsoft.Report.Components.StiMargins(0.5D,0.5D,0.5D,0.5D);
			// The watermark is created and configured before it is assigned to the page further
			// down.
			this.Principal_Watermark = new Stimulsoft.Report.Components.StiWatermark();
			this.Principal_Watermark.Font = new System.Drawing.Font("Arial",100F);
			this.Principal_Watermark.Image = null;
			// Alpha 50 out of 255 is roughly 20% opacity, so the 100-point black watermark text
			// stays faint behind the report content.
			this.Principal_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(50)))),((int)(((byte)(0)))),((int)(((byte)(0)))),((int)(((byte)(0))))));
			// A new printer settings object is created and assigned to this report.
			this.Report_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
			((Stimulsoft.Report.StiReport)this).PrinterSettings = this.Report_PrinterSettings;
			((Stimulsoft.Report.Components.StiComponent)this.Principal).Report = this;
			// Every component needs both its Page and its Parent set. Page is always Principal.
			// Parent is either the page, for bands, or the band that holds the field. A field
			// whose Parent is wrong renders inside the wrong band or not at all.
			this.Principal.Watermark = this.Principal_Watermark;
			((Stimulsoft.Report.Components.StiComponent)this.PageHeaderBand1).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.PageHeaderBand1).Parent = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text5).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text5).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text1).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text1).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text31).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text31).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text35).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text35).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text37).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text37).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text38).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text38).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text36).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text36).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text39).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text39).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text40).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text40).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text41).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text41).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text42).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text42).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text43).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text43).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text28).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text28).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text24).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text24).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text30).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text30).Parent = this.PageHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.PageFooterBand1).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.PageFooterBand1).Parent = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.HeaderBand1).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.HeaderBand1).Parent = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text11).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text11).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text3).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text3).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text4).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text4).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text7).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text7).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text8).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text8).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text12).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text12).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text13).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text13).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text15).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text15).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text16).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text16).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text17).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text17).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text18).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text18).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text19).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text19).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text20).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text20).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.Text14).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text14).Parent = this.HeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.GroupHeaderBand2).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.GroupHeaderBand2).Parent = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text21).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text21).Parent = this.GroupHeaderBand2;
			((Stimulsoft.Report.Components.StiComponent)this.GroupHeaderBand1).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.GroupHeaderBand1).Parent = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text22).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text22).Parent = this.GroupHeaderBand1;
			((Stimulsoft.Report.Components.StiComponent)this.DatapreCargaValores).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.DatapreCargaValores).Parent = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text92).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text92).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text93).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text93).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text94).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text94).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text95).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text95).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text99).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text99).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text100).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text100).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text101).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text101).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text102).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text102).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text103).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text103).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text104).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text104).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text105).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text105).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text71).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text71).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text97).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text97).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text90).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text90).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text89).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text89).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text88).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text88).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text87).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text87).Parent = this.DatapreCargaValores;
			((Stimulsoft.Report.Components.StiComponent)this.Text86).Page = this.Principal;
			((Stimulsoft.Report.Components.StiComponent)this.Text86).Parent = this.DatapreCargaValores;
			// The chain continues in the next step, so component setup is incomplete until
			// InitializeComponent5 returns.
			this.InitializeComponent5();
		}
}
}
