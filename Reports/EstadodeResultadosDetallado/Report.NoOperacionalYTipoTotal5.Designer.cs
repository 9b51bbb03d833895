namespace Reports
{
    using System;
    using System.Data;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Drawing.Printing;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Base.Localization;
    using Stimulsoft.Base.Serializing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Export;

    public partial class Report : StiReport
    {
        /// <summary>
        /// Continues the component setup from the previous part and hands off to
        /// InitializeComponent4 at the end. Each part picks up exactly where the last one stopped,
        /// so statements must not be moved between parts without keeping that order.
        /// </summary>
        public void InitializeComponent3()
        {
            // Text69 was created before this method. Only its remaining style properties are set
            // here.
            Text69.Font = new System.Drawing.Font("Arial", 8f);
            Text69.Indicator = null;
            Text69.Interaction = null;
            Text69.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text69.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text69.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            FooterBand1.Guid = null;
            FooterBand1.Interaction = null;
            // This is the outer group header of the second block of detail lines. Its 0.2 height
            // leaves almost no visible space, so it mostly serves to open a group. The group key
            // comes from GroupHeaderBand6__GetValue.
            GroupHeaderBand6 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 14.6, 19, 0.2);
            GroupHeaderBand6.GetValue += new StiValueEventHandler(GroupHeaderBand6__GetValue);
            GroupHeaderBand6.Guid = "f65ff01214eb471a9f1547b20dca8004";
            GroupHeaderBand6.Name = "GroupHeaderBand6";
            GroupHeaderBand6.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            GroupHeaderBand6.Interaction = null;
            // This is the inner group header, nested below GroupHeaderBand6. Its key comes from
            // GroupHeaderBand7__GetValue.
            GroupHeaderBand7 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand7.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 15.6, 19, 0.2);
            GroupHeaderBand7.GetValue += new StiValueEventHandler(GroupHeaderBand7__GetValue);
            GroupHeaderBand7.Guid = "2a4b520e25b24ef387cbb4a84a5c2031";
            GroupHeaderBand7.Name = "GroupHeaderBand7";
            GroupHeaderBand7.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand7.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            GroupHeaderBand7.Interaction = null;
            // This detail band prints one row per record of sp_conEstadoResultadoDetallado.
            // DataBand5 and DataBand6 read the same source with the same sort.
            // DataBand4_Conditions runs before each row is printed.
            DataBand4 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 16.6, 19, 0.4);
            DataBand4.BeforePrint += new System.EventHandler(DataBand4_Conditions);
            DataBand4.GetFilter += new StiFilterEventHandler(DataBand4__GetFilter);
            DataBand4.DataSourceName = "sp_conEstadoResultadoDetallado";
            DataBand4.Guid = "81633209b66348c685ecaa9efee65060";
            DataBand4.Name = "DataBand4";
            // The sort array holds pairs of direction and column: first ascending by cuentaER,
            // then ascending by cuenta. Group headers only form one group per key when the rows
            // arrive with equal keys next to each other. If this sort is changed or dropped
            // without matching the group keys, the same heading can print several times with split
            // subtotals.
            DataBand4.Sort = new string[] {
                    "ASC",
                    "cuentaER",
                    "ASC",
                    "cuenta"};
            DataBand4.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand4.BusinessObjectGuid = null;
            // All bands in this block share one column grid: code from 0.2 to 1.8, name from 1.8
            // to 10.4, first amount from 10.4 to 14.6, and second amount from 14.6 to 18.8. These
            // all fit inside the 19-wide band. If one column is moved, the matching column in the
            // footers must move too, or the totals will not line up under the rows.
            Text107 = new Stimulsoft.Report.Components.StiText();
            Text107.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.8, 0, 8.6, 0.4);
            Text107.Guid = "6341f17368e045289027230e294a7943";
            Text107.Name = "Text107";
            Text107.GetValue += new StiGetValueEventHandler(Text107__GetValue);
            Text107.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            // The border sides are None, so the grey colour set here never draws. It only matters
            // if a side is later switched on.
            Text107.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text107.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text107.Font = new System.Drawing.Font("Arial", 7f);
            Text107.Indicator = null;
            Text107.Interaction = null;
            Text107.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text107.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text107.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text108 = new Stimulsoft.Report.Components.StiText();
            Text108.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.4, 0, 4.2, 0.4);
            Text108.Guid = "c7f1189478ef480b9899ec6dd7b50fbe";
            Text108.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text108.Name = "Text108";
            Text108.GetValue += new StiGetValueEventHandler(Text108__GetValue);
            Text108.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text108.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text108.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text108.Font = new System.Drawing.Font("Arial", 7f);
            Text108.Indicator = null;
            Text108.Interaction = null;
            Text108.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text108.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // The number format is: negative pattern 1, decimal separator ",", 0 decimals, group
            // separator ".", group size 3, grouping on, local settings off, and a single space for
            // a null value. For example, 1234567 prints as "1.234.567", and a null amount prints
            // blank instead of 0.
            Text108.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text108.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // This is the second amount column. Text109_Conditions runs before it prints and can
            // change or hide it per row. It is the only cell in the row with no explicit Type.
            Text109 = new Stimulsoft.Report.Components.StiText();
            Text109.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.4);
            Text109.BeforePrint += new System.EventHandler(Text109_Conditions);
            Text109.Guid = "4dfebd82006442d090dbf14a01c33a0f";
            Text109.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text109.Name = "Text109";
            Text109.GetValue += new StiGetValueEventHandler(Text109__GetValue);
            Text109.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text109.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text109.Font = new System.Drawing.Font("Arial", 7f);
            Text109.Indicator = null;
            Text109.Interaction = null;
            Text109.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text109.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text109.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text109.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // This is the account code cell, at the left edge of the grid.
            Text112 = new Stimulsoft.Report.Components.StiText();
            Text112.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 1.6, 0.4);
            Text112.Guid = "48c6dc8c9ce949b7b6a3176b94e86357";
            Text112.Name = "Text112";
            Text112.GetValue += new StiGetValueEventHandler(Text112__GetValue);
            Text112.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text112.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text112.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text112.Font = new System.Drawing.Font("Arial", 7f);
            Text112.Indicator = null;
            Text112.Interaction = null;
            Text112.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text112.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text112.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // A null relation and a null master component mean that DataBand4 is not a detail of
            // another band. It walks the whole data source on its own.
            DataBand4.DataRelationName = null;
            DataBand4.Interaction = null;
            DataBand4.MasterComponent = null;
            // This footer closes each GroupHeaderBand6 group with the subtotal line.
            // GroupFooterBand6_Conditions runs before it prints.
            GroupFooterBand6 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 17.8, 19, 1);
            GroupFooterBand6.BeforePrint += new System.EventHandler(GroupFooterBand6_Conditions);
            GroupFooterBand6.Guid = "4b205c852e0249178d4e048b9a42e75b";
            GroupFooterBand6.Name = "GroupFooterBand6";
            GroupFooterBand6.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupFooterBand6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // The code cell in this footer starts at 0.8 and is 1 wide, so it is indented compared
            // with the 0.2 code column of the detail rows. Its right edge still meets the name
            // column at 1.8.
            Text113 = new Stimulsoft.Report.Components.StiText();
            Text113.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.8, 0.4, 1, 0.4);
            Text113.Guid = "ae49657f2f334094a8a575ec7373353c";
            Text113.Name = "Text113";
            Text113.GetValue += new StiGetValueEventHandler(Text113__GetValue);
            Text113.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text113.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text113.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text113.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text113.Indicator = null;
            Text113.Interaction = null;
            Text113.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text113.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text113.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // This name cell is 8.4 wide, which is 0.2 narrower than the detail name column. It
            // still ends before the amount column starts at 10.4.
            Text114 = new Stimulsoft.Report.Components.StiText();
            Text114.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.8, 0.4, 8.4, 0.4);
            Text114.Guid = "b74a436c1f224835a050da09ef3e6d8f";
            Text114.Name = "Text114";
            Text114.GetValue += new StiGetValueEventHandler(Text114__GetValue);
            Text114.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text114.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text114.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text114.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text114.Indicator = null;
            Text114.Interaction = null;
            Text114.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text114.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text114.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // This is the subtotal for the first amount column. It is an Expression rather than a
            // DataColumn, so its value is computed in Text115__GetValue and not read from a field.
            Text115 = new Stimulsoft.Report.Components.StiText();
            Text115.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.4, 0.4, 4.2, 0.4);
            Text115.Guid = "8b7e3f7ec713475e9d17f4365d90f1e7";
            Text115.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text115.Name = "Text115";
            Text115.GetValue += new StiGetValueEventHandler(Text115__GetValue);
            Text115.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text115.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text115.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text115.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text115.Indicator = null;
            Text115.Interaction = null;
            Text115.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text115.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text115.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text115.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // This is the subtotal for the second amount column. Text116_Conditions runs before it
            // prints.
            Text116 = new Stimulsoft.Report.Components.StiText();
            Text116.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0.4, 4.2, 0.4);
            Text116.BeforePrint += new System.EventHandler(Text116_Conditions);
            Text116.Guid = "508764013dab4cb6bc80dc128baff4a6";
            Text116.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text116.Name = "Text116";
            Text116.GetValue += new StiGetValueEventHandler(Text116__GetValue);
            Text116.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text116.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text116.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text116.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text116.Indicator = null;
            Text116.Interaction = null;
            Text116.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text116.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text116.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text116.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // This text is 0.2 high, has no GetValue, and has only a bottom border, so it draws a
            // rule line above the subtotal of the second amount column. Text118_Conditions
            // controls it separately from Text42.
            Text118 = new Stimulsoft.Report.Components.StiText();
            Text118.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.2);
            Text118.BeforePrint += new System.EventHandler(Text118_Conditions);
            Text118.Guid = "efa22d9c076b4b669aff00f9b56de43c";
            Text118.Name = "Text118";
            Text118.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text118.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text118.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text118.Font = new System.Drawing.Font("Arial", 8f);
            Text118.Indicator = null;
            Text118.Interaction = null;
            Text118.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text118.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text118.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // This is the rule line from 0.2 to 14.6, placed above the code, name and first amount
            // columns. It meets Text118 at 14.6, so together they span the full width.
            Text42 = new Stimulsoft.Report.Components.StiText();
            Text42.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 14.4, 0.2);
            Text42.Guid = "e78f40ce1d7944388173f7813051f761";
            Text42.Name = "Text42";
            Text42.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text42.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text42.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text42.Font = new System.Drawing.Font("Arial", 8f);
            Text42.Indicator = null;
            Text42.Interaction = null;
            Text42.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text42.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text42.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupFooterBand6.Interaction = null;
            // This footer closes each GroupHeaderBand7 group. Unlike GroupFooterBand6, it has no
            // code cell and no rule lines, only name and amounts.
            GroupFooterBand7 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand7.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 19.6, 19, 0.6);
            GroupFooterBand7.BeforePrint += new System.EventHandler(GroupFooterBand7_Conditions);
            GroupFooterBand7.Guid = "54ab954b3ae146a99e234af6e6aba010";
            GroupFooterBand7.Name = "GroupFooterBand7";
            GroupFooterBand7.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupFooterBand7.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text119 = new Stimulsoft.Report.Components.StiText();
            Text119.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.8, 0.2, 8.6, 0.4);
            Text119.Guid = "67abaeda41e14df4a64b2344ff261e4f";
            Text119.Name = "Text119";
            Text119.GetValue += new StiGetValueEventHandler(Text119__GetValue);
            Text119.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text119.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text119.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text119.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text119.Indicator = null;
            Text119.Interaction = null;
            Text119.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text119.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text119.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text120 = new Stimulsoft.Report.Components.StiText();
            Text120.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.4, 0.2, 4.2, 0.4);
            Text120.Guid = "6b981368cd8a493db1eab67fb578d4d8";
            Text120.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text120.Name = "Text120";
            Text120.GetValue += new StiGetValueEventHandler(Text120__GetValue);
            Text120.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text120.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text120.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text120.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text120.Indicator = null;
            Text120.Interaction = null;
            Text120.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text120.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text120.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text120.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text121 = new Stimulsoft.Report.Components.StiText();
            Text121.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0.2, 4.2, 0.4);
            Text121.BeforePrint += new System.EventHandler(Text121_Conditions);
            Text121.Guid = "0b39acdff2b84da2967595aefcdd8be9";
            Text121.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text121.Name = "Text121";
            Text121.GetValue += new StiGetValueEventHandler(Text121__GetValue);
            Text121.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text121.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text121.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text121.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text121.Indicator = null;
            Text121.Interaction = null;
            Text121.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text121.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text121.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text121.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupFooterBand7.Interaction = null;
            // This is the section total printed after all groups of DataBand4. It is shown or
            // hidden through FooterBand2_Conditions.
            FooterBand2 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand2.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 21, 19, 1);
            FooterBand2.BeforePrint += new System.EventHandler(FooterBand2_Conditions);
            FooterBand2.Guid = "a091bf991b4443478b01e450d9936b0e";
            FooterBand2.Name = "FooterBand2";
            FooterBand2.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            FooterBand2.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // This label is 9.6 wide, so it covers both the code and the name columns.
            Text122 = new Stimulsoft.Report.Components.StiText();
            Text122.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.2, 0.4, 9.6, 0.4);
            Text122.Guid = "ae7d35962d4e40a88f8988047667d259";
            Text122.Name = "Text122";
            Text122.GetValue += new StiGetValueEventHandler(Text122__GetValue);
            Text122.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text122.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text122.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text122.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text122.Indicator = null;
            Text122.Interaction = null;
            Text122.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text122.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text122.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text123 = new Stimulsoft.Report.Components.StiText();
            Text123.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.4, 0.4, 4.2, 0.4);
            Text123.Guid = "4af4f2228fb148c99e37802346073fcc";
            Text123.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text123.Name = "Text123";
            Text123.GetValue += new StiGetValueEventHandler(Text123__GetValue);
            Text123.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text123.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text123.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text123.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text123.Indicator = null;
            Text123.Interaction = null;
            Text123.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text123.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text123.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text123.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text124 = new Stimulsoft.Report.Components.StiText();
            Text124.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0.4, 4.2, 0.4);
            Text124.BeforePrint += new System.EventHandler(Text124_Conditions);
            Text124.Guid = "7dd0f5a0c999442e9408fcf00911f3af";
            Text124.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text124.Name = "Text124";
            Text124.GetValue += new StiGetValueEventHandler(Text124__GetValue);
            Text124.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text124.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text124.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text124.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text124.Indicator = null;
            Text124.Interaction = null;
            Text124.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text124.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text124.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text124.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // Text126 and Text40 are the same pair of rule lines used in the group footers. They
            // are split at 14.6 so that the second-column part can be handled by its own
            // condition.
            Text126 = new Stimulsoft.Report.Components.StiText();
            Text126.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.2);
            Text126.BeforePrint += new System.EventHandler(Text126_Conditions);
            Text126.Guid = "57387dad0c5c4f579d8728a37564dd90";
            Text126.Name = "Text126";
            Text126.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text126.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text126.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text126.Font = new System.Drawing.Font("Arial", 8f);
            Text126.Indicator = null;
            Text126.Interaction = null;
            Text126.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text126.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text126.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text40 = new Stimulsoft.Report.Components.StiText();
            Text40.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 14.4, 0.2);
            Text40.Guid = "8d353e85a6da43a199b21b7d6025777c";
            Text40.Name = "Text40";
            Text40.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text40.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text40.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text40.Font = new System.Drawing.Font("Arial", 8f);
            Text40.Indicator = null;
            Text40.Interaction = null;
            Text40.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text40.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text40.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            FooterBand2.Interaction = null;
            // This is the total footer printed below FooterBand2. Its texts use larger fonts, 8
            // and 10 bold, than the group totals, which use 7, to set it apart from them.
            FooterBand3 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 22.8, 19, 1);
            FooterBand3.BeforePrint += new System.EventHandler(FooterBand3_Conditions);
            FooterBand3.Guid = "f808067504d04a0eafc73d5c55943009";
            FooterBand3.Name = "FooterBand3";
            FooterBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            FooterBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text102 = new Stimulsoft.Report.Components.StiText();
            Text102.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.2, 0.4, 9.6, 0.4);
            Text102.Guid = "eb1dcbe3bd9140bea6232bbd87939fe0";
            Text102.Name = "Text102";
            Text102.GetValue += new StiGetValueEventHandler(Text102__GetValue);
            Text102.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text102.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text102.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text102.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold);
            Text102.Indicator = null;
            Text102.Interaction = null;
            Text102.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text102.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text102.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text103 = new Stimulsoft.Report.Components.StiText();
            Text103.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.4, 0.4, 4.2, 0.4);
            Text103.Guid = "5a863b0b3c1f48aa9e3ccbab1d4febea";
            Text103.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text103.Name = "Text103";
            Text103.GetValue += new StiGetValueEventHandler(Text103__GetValue);
            Text103.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text103.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text103.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text103.Font = new System.Drawing.Font("Arial", 10f, System.Drawing.FontStyle.Bold);
            Text103.Indicator = null;
            Text103.Interaction = null;
            Text103.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text103.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text103.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text103.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // Text104_Conditions runs before this total of the second column prints.
            Text104 = new Stimulsoft.Report.Components.StiText();
            Text104.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0.4, 4.2, 0.4);
            Text104.BeforePrint += new System.EventHandler(Text104_Conditions);
            Text104.Guid = "49fe21163d8d4e58bc715cc88cc64492";
            Text104.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text104.Name = "Text104";
            Text104.GetValue += new StiGetValueEventHandler(Text104__GetValue);
            Text104.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text104.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text104.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text104.Font = new System.Drawing.Font("Arial", 10f, System.Drawing.FontStyle.Bold);
            Text104.Indicator = null;
            Text104.Interaction = null;
            Text104.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text104.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text104.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text104.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text106 = new Stimulsoft.Report.Components.StiText();
            Text106.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.2);
            Text106.BeforePrint += new System.EventHandler(Text106_Conditions);
            Text106.Guid = "47971d9e90924d55a3a44fb7b2d77948";
            Text106.Name = "Text106";
            Text106.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text106.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text106.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text106.Font = new System.Drawing.Font("Arial", 8f);
            Text106.Indicator = null;
            Text106.Interaction = null;
            Text106.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text106.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text106.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text18 = new Stimulsoft.Report.Components.StiText();
            Text18.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 14.4, 0.2);
            Text18.Guid = "d16df29d64504166b2705eea39ef7bab";
            Text18.Name = "Text18";
            Text18.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text18.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text18.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text18.Font = new System.Drawing.Font("Arial", 8f);
            Text18.Indicator = null;
            Text18.Interaction = null;
            Text18.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text18.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text18.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            FooterBand3.Interaction = null;
            // The third block of detail lines starts here. It has the same layout, source and sort
            // as the DataBand4 block, so any change to the columns or the sort must be repeated in
            // all three blocks.
            GroupHeaderBand10 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand10.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 24.6, 19, 0.2);
            GroupHeaderBand10.GetValue += new StiValueEventHandler(GroupHeaderBand10__GetValue);
            GroupHeaderBand10.Guid = "fbc14dd0d770449eb40439d4024d36f2";
            GroupHeaderBand10.Name = "GroupHeaderBand10";
            GroupHeaderBand10.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand10.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            GroupHeaderBand10.Interaction = null;
            GroupHeaderBand11 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand11.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 25.6, 19, 0.2);
            GroupHeaderBand11.GetValue += new StiValueEventHandler(GroupHeaderBand11__GetValue);
            GroupHeaderBand11.Guid = "d1c4c9ae7b354db5835e81d24b431ddc";
            GroupHeaderBand11.Name = "GroupHeaderBand11";
            GroupHeaderBand11.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand11.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            GroupHeaderBand11.Interaction = null;
            // DataBand6_Conditions runs before each row. It reads the same data source as
            // DataBand4 and DataBand5.
            DataBand6 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand6.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 26.6, 19, 0.4);
            DataBand6.BeforePrint += new System.EventHandler(DataBand6_Conditions);
            DataBand6.GetFilter += new StiFilterEventHandler(DataBand6__GetFilter);
            DataBand6.DataSourceName = "sp_conEstadoResultadoDetallado";
            DataBand6.Guid = "66797b342ee147779dbcb15d59f757f7";
            DataBand6.Name = "DataBand6";
            DataBand6.Sort = new string[] {
                    "ASC",
                    "cuentaER",
                    "ASC",
                    "cuenta"};
            DataBand6.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand6.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand6.BusinessObjectGuid = null;
            Text142 = new Stimulsoft.Report.Components.StiText();
            Text142.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.8, 0, 8.6, 0.4);
            Text142.Guid = "654b1ebaeb16450590cb579e0244d385";
            Text142.Name = "Text142";
            Text142.GetValue += new StiGetValueEventHandler(Text142__GetValue);
            Text142.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text142.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text142.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text142.Font = new System.Drawing.Font("Arial", 7f);
            Text142.Indicator = null;
            Text142.Interaction = null;
            Text142.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text142.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text142.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text143 = new Stimulsoft.Report.Components.StiText();
            Text143.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.4, 0, 4.2, 0.4);
            Text143.Guid = "be080ada5aaa41eabf428ac560f0c655";
            Text143.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text143.Name = "Text143";
            Text143.GetValue += new StiGetValueEventHandler(Text143__GetValue);
            Text143.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text143.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text143.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text143.Font = new System.Drawing.Font("Arial", 7f);
            Text143.Indicator = null;
            Text143.Interaction = null;
            Text143.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text143.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text143.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text143.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // This amount cell has no explicit Type, which matches Text109 in the DataBand4 block.
            Text144 = new Stimulsoft.Report.Components.StiText();
            Text144.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.4);
            Text144.BeforePrint += new System.EventHandler(Text144_Conditions);
            Text144.Guid = "73ada00d85af4f61877e44bf61829ee0";
            Text144.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text144.Name = "Text144";
            Text144.GetValue += new StiGetValueEventHandler(Text144__GetValue);
            Text144.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text144.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text144.Font = new System.Drawing.Font("Arial", 7f);
            Text144.Indicator = null;
            Text144.Interaction = null;
            Text144.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text144.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text144.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text144.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text147 = new Stimulsoft.Report.Components.StiText();
            Text147.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 1.6, 0.4);
            Text147.Guid = "ab1e5478a9914623991c2a076fcc58ac";
            Text147.Name = "Text147";
            Text147.GetValue += new StiGetValueEventHandler(Text147__GetValue);
            Text147.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text147.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text147.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text147.Font = new System.Drawing.Font("Arial", 7f);
            Text147.Indicator = null;
            Text147.Interaction = null;
            Text147.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text147.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text147.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            DataBand6.DataRelationName = null;
            DataBand6.Interaction = null;
            DataBand6.MasterComponent = null;
            GroupFooterBand10 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand10.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 27.8, 19, 1);
            GroupFooterBand10.BeforePrint += new System.EventHandler(GroupFooterBand10_Conditions);
            GroupFooterBand10.Guid = "24eb5536a33b4343b1c5ee9350b053ac";
            GroupFooterBand10.Name = "GroupFooterBand10";
            GroupFooterBand10.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupFooterBand10.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text148 = new Stimulsoft.Report.Components.StiText();
            Text148.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.8, 0.4, 1, 0.4);
            Text148.Guid = "8920956bfc1d4a3ab54c33012dd1bf48";
            Text148.Name = "Text148";
            Text148.GetValue += new StiGetValueEventHandler(Text148__GetValue);
            Text148.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text148.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text148.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text148.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text148.Indicator = null;
            Text148.Interaction = null;
            Text148.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text148.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text148.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text149 = new Stimulsoft.Report.Components.StiText();
            Text149.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.8, 0.4, 8.4, 0.4);
            Text149.Guid = "ed7f6d6b20a142fdb204ece6ce966834";
            Text149.Name = "Text149";
            Text149.GetValue += new StiGetValueEventHandler(Text149__GetValue);
            Text149.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text149.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text149.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text149.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text149.Indicator = null;
            Text149.Interaction = null;
            Text149.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text149.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text149.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text150 = new Stimulsoft.Report.Components.StiText();
            Text150.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.4, 0.4, 4.2, 0.4);
            Text150.Guid = "bcc357f566134e2490e41b4b2638ac94";
            Text150.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text150.Name = "Text150";
            Text150.GetValue += new StiGetValueEventHandler(Text150__GetValue);
            Text150.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text150.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text150.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text150.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text150.Indicator = null;
            Text150.Interaction = null;
            Text150.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text150.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text150.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text150.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text151 = new Stimulsoft.Report.Components.StiText();
            Text151.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0.4, 4.2, 0.4);
            Text151.BeforePrint += new System.EventHandler(Text151_Conditions);
            Text151.Guid = "58b3afae204a4931bd84f10f86a4f174";
            Text151.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text151.Name = "Text151";
            Text151.GetValue += new StiGetValueEventHandler(Text151__GetValue);
            Text151.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text151.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text151.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text151.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text151.Indicator = null;
            Text151.Interaction = null;
            Text151.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text151.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text151.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text151.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text152 = new Stimulsoft.Report.Components.StiText();
            Text152.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 14.4, 0.2);
            Text152.Guid = "144b0c248a574d239b97f432f21bbe12";
            Text152.Name = "Text152";
            Text152.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text152.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text152.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text152.Font = new System.Drawing.Font("Arial", 8f);
            Text152.Indicator = null;
            Text152.Interaction = null;
            Text152.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text152.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text152.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text153 = new Stimulsoft.Report.Components.StiText();
            Text153.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.2);
            Text153.BeforePrint += new System.EventHandler(Text153_Conditions);
            Text153.Guid = "38e51fd71efd4b12ad888d5d99732fb1";
            Text153.Name = "Text153";
            Text153.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text153.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.Bottom, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text153.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text153.Font = new System.Drawing.Font("Arial", 8f);
            Text153.Indicator = null;
            Text153.Interaction = null;
            Text153.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text153.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text153.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupFooterBand10.Interaction = null;
            // This is the closing footer of the third block. It has no Guid, unlike the other
            // bands, which is why the Guid is set to null further down.
            FooterBand4 = new Stimulsoft.Report.Components.StiFooterBand();
            FooterBand4.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 29.6, 19, 0.8);
            FooterBand4.BeforePrint += new System.EventHandler(FooterBand4_Conditions);
            FooterBand4.Name = "FooterBand4";
            FooterBand4.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            FooterBand4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // Text15 starts at 2 instead of the usual 1.8 column edge, so this label sits slightly
            // to the right of the names above it.
            Text15 = new Stimulsoft.Report.Components.StiText();
            Text15.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(2, 0.2, 8.4, 0.4);
            Text15.Guid = "5ae9bf2d5e324e768fb233e386ca8674";
            Text15.Name = "Text15";
            Text15.GetValue += new StiGetValueEventHandler(Text15__GetValue);
            Text15.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text15.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text15.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text15.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold);
            Text15.Indicator = null;
            Text15.Interaction = null;
            Text15.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text15.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text15.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text16 = new Stimulsoft.Report.Components.StiText();
            Text16.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.4, 0.2, 4.2, 0.4);
            Text16.Guid = "6d8181c8858e4406afff726732213834";
            Text16.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text16.Name = "Text16";
            Text16.GetValue += new StiGetValueEventHandler(Text16__GetValue);
            Text16.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text16.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text16.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text16.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold);
            Text16.Indicator = null;
            Text16.Interaction = null;
            Text16.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text16.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text16.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text16.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text17 = new Stimulsoft.Report.Components.StiText();
            Text17.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0.2, 4.2, 0.4);
            Text17.BeforePrint += new System.EventHandler(Text17_Conditions);
            Text17.Guid = "e8b88188dfd641d69817eda340efea5a";
            Text17.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text17.Name = "Text17";
            Text17.GetValue += new StiGetValueEventHandler(Text17__GetValue);
            Text17.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text17.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text17.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text17.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold);
            Text17.Indicator = null;
            Text17.Interaction = null;
            Text17.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text17.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text17.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text17.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            FooterBand4.Guid = null;
            FooterBand4.Interaction = null;
            // Page3 was created before this method. Only its margins and watermark are completed
            // here.
            Page3.ExcelSheetValue = null;
            Page3.Interaction = null;
            // A margin of 1 on every side leaves a printable width of 19 on a 21-wide page. That
            // is why every band here is 19 wide.
            Page3.Margins = new Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
            Page3_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            Page3_Watermark.Font = new System.Drawing.Font("Arial", 100f);
            Page3_Watermark.Image = null;
            // The watermark uses an alpha of 50 out of 255 on black. Any watermark text therefore
            // prints light and does not hide the figures.
            Page3_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(50)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0))))));
            // Page4 is disabled, so it is built but not rendered. The page size of 21 by 29.7
            // matches A4 in centimetres.
            Page4 = new Stimulsoft.Report.Components.StiPage();
            Page4.Enabled = false;
            Page4.Guid = "bb2973d5e6634bcb9345a81514baad6f";
            Page4.Name = "Page4";
            Page4.PageHeight = 29.7;
            Page4.PageWidth = 21;
            Page4.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 2, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Page4.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text157 = new Stimulsoft.Report.Components.StiText();
            // This text is placed directly on Page4 at height 10. It prints only if the page is
            // enabled.
            Text157.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 10, 12.8, 0.6);
            Text157.Name = "Text157";
            Text157.GetValue += new StiGetValueEventHandler(Text157__GetValue);
            Text157.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            // The border colour here is set but has no effect, because the border sides are None.
            Text157.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(193)))), ((int)(((byte)(152)))), ((int)(((byte)(89))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            Text157.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text157.Font = new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold);
            Text157.Guid = null;
            Text157.Indicator = null;
            Text157.Interaction = null;
            Text157.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text157.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text157.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // GroupFooterBand3 and the bands that follow belong to a block whose header and data
            // bands lie higher up, at Y 0.4, 1.8, 2.8 and 3.8. The Y values only place a band
            // within its own container.
            GroupFooterBand3 = new Stimulsoft.Report.Components.StiGroupFooterBand();
            GroupFooterBand3.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 0.4, 19, 0.6);
            GroupFooterBand3.BeforePrint += new System.EventHandler(GroupFooterBand3_Conditions);
            GroupFooterBand3.Guid = "429928ca5e794affa872b73fa8d028d7";
            GroupFooterBand3.Name = "GroupFooterBand3";
            GroupFooterBand3.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupFooterBand3.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // The name, first amount and second amount cells use the same column grid as the other
            // footers, so the totals line up under the detail rows.
            Text55 = new Stimulsoft.Report.Components.StiText();
            Text55.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.8, 0.2, 8.6, 0.4);
            Text55.Guid = "a2bff4feb5ed429e9e5b0e7d1b7cc627";
            Text55.Name = "Text55";
            Text55.GetValue += new StiGetValueEventHandler(Text55__GetValue);
            Text55.Type = Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            Text55.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text55.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text55.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text55.Indicator = null;
            Text55.Interaction = null;
            Text55.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text55.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text55.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text56 = new Stimulsoft.Report.Components.StiText();
            Text56.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(10.4, 0.2, 4.2, 0.4);
            Text56.Guid = "44a51917fa8b412e820f92320f315d55";
            Text56.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text56.Name = "Text56";
            Text56.GetValue += new StiGetValueEventHandler(Text56__GetValue);
            Text56.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text56.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text56.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text56.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text56.Indicator = null;
            Text56.Interaction = null;
            Text56.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text56.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text56.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text56.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            Text57 = new Stimulsoft.Report.Components.StiText();
            Text57.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(14.6, 0.2, 4.2, 0.4);
            Text57.BeforePrint += new System.EventHandler(Text57_Conditions);
            Text57.Guid = "2246064949ad424bab437c5c43400eae";
            Text57.HorAlignment = Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            Text57.Name = "Text57";
            Text57.GetValue += new StiGetValueEventHandler(Text57__GetValue);
            Text57.Type = Stimulsoft.Report.Components.StiSystemTextType.Expression;
            Text57.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            Text57.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Text57.Font = new System.Drawing.Font("Arial", 7f, System.Drawing.FontStyle.Bold);
            Text57.Indicator = null;
            Text57.Interaction = null;
            Text57.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            Text57.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            Text57.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            Text57.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            GroupFooterBand3.Interaction = null;
            // This is the outer group header for the DataBand5 block. Its key comes from
            // GroupHeaderBand8__GetValue.
            GroupHeaderBand8 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand8.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 1.8, 19, 0.2);
            GroupHeaderBand8.GetValue += new StiValueEventHandler(GroupHeaderBand8__GetValue);
            GroupHeaderBand8.Guid = "40bb2cfcf78d41fc83d3447f20a90505";
            GroupHeaderBand8.Name = "GroupHeaderBand8";
            GroupHeaderBand8.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand8.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            GroupHeaderBand8.Interaction = null;
            GroupHeaderBand9 = new Stimulsoft.Report.Components.StiGroupHeaderBand();
            GroupHeaderBand9.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 2.8, 19, 0.2);
            GroupHeaderBand9.GetValue += new StiValueEventHandler(GroupHeaderBand9__GetValue);
            GroupHeaderBand9.Guid = "ef83766648224b24804688278aa00a31";
            GroupHeaderBand9.Name = "GroupHeaderBand9";
            GroupHeaderBand9.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            GroupHeaderBand9.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            GroupHeaderBand9.Interaction = null;
            // This is the first of the three detail blocks over sp_conEstadoResultadoDetallado. It
            // uses the same cuentaER and cuenta sort as the others, so all three blocks list the
            // accounts in the same order.
            DataBand5 = new Stimulsoft.Report.Components.StiDataBand();
            DataBand5.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(0, 3.8, 19, 0.4);
            DataBand5.BeforePrint += new System.EventHandler(DataBand5_Conditions);
            DataBand5.GetFilter += new StiFilterEventHandler(DataBand5__GetFilter);
            DataBand5.DataSourceName = "sp_conEstadoResultadoDetallado";
            DataBand5.Guid = "4332579543bb49aa83aec17402eb3bd3";
            DataBand5.Name = "DataBand5";
            DataBand5.Sort = new string[] {
                    "ASC",
                    "cuentaER",
                    "ASC",
                    "cuenta"};
            DataBand5.Border = new Stimulsoft.Base.Drawing.StiBorder(StiBorderSides.None, System.Drawing.Color.Black, 1, StiPenStyle.Solid, false, 4, new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            DataBand5.Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            DataBand5.BusinessObjectGuid = null;
            // Text127 is only partly set up here. Its remaining properties are set in
            // InitializeComponent4, which must run right after this point.
            Text127 = new Stimulsoft.Report.Components.StiText();
            Text127.ClientRectangle = new Stimulsoft.Base.Drawing.RectangleD(1.8, 0, 8.6, 0.4);
            Text127.Guid = "de5e5c95c51449e08ae7b433c2fd44ae";
            Text127.Name = "Text127";
            InitializeComponent4();
        }
    }
}
