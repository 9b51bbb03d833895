namespace Reports
{
    public partial class Report : global::Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Second stage of the designer-style layout setup: it only assigns properties and event
        /// handlers to bands and text components, and ends by handing off to InitializeComponent3,
        /// so this method is a link in a chain and must run after the earlier stage and before the
        /// next one.
        /// </summary>
        public void InitializeComponent2()
        {
            // The BeforePrint handler runs for every row before it is rendered, so any per-row
            // visibility or formatting decided in DataBand2_Conditions applies to each record, not
            // once per band.
            this.DataBand2.BeforePrint += new System.EventHandler(this.DataBand2_Conditions);
            // Both data bands read the same stored procedure result; the name must match the data
            // source registered on the report exactly, or the band prints no rows.
            this.DataBand2.DataSourceName = "sp_conEstadoResultadoDetallado";
            this.DataBand2.Guid = "3a066865153a4f7eb7cad7af34215426";
            this.DataBand2.Name = "DataBand2";
            // The sort array is read in pairs of direction then column: rows are ordered ascending
            // by cuentaER first and then ascending by cuenta within each cuentaER. Group headers
            // that break on cuentaER rely on this order, because a group only closes when the key
            // changes between consecutive rows.
            this.DataBand2.Sort = new string[] {
        "ASC",
        "cuentaER",
        "ASC",
        "cuenta"};
            this.DataBand2.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.DataBand2.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.DataBand2.BusinessObjectGuid = null;
            this.Text37 = new global::Stimulsoft.Report.Components.StiText();
            // Column grid shared by the detail, footer and header rows: 0.2 to 1.8 for the code,
            // 1.8 to 10.4 for the description, 10.4 to 14.6 for the first amount and 14.6 to 18.8
            // for the second. Moving one box without the others misaligns the columns against the
            // header titles.
            this.Text37.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(1.8, 0, 8.6, 0.4);
            this.Text37.Guid = "f78cf2a7b6604c24a59b0c52a1572ca3";
            this.Text37.Name = "Text37";
            this.Text37.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text37__GetValue);
            this.Text37.Type = global::Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text37.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text37.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text37.Font = new System.Drawing.Font("Arial", 7F);
            this.Text37.Indicator = null;
            this.Text37.Interaction = null;
            this.Text37.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text37.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text37.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text38 = new global::Stimulsoft.Report.Components.StiText();
            this.Text38.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(10.4, 0, 4.2, 0.4);
            this.Text38.Guid = "f1ae9fc5a77d4863aa0a8d3b465fe326";
            this.Text38.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text38.Name = "Text38";
            this.Text38.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text38__GetValue);
            this.Text38.Type = global::Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text38.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text38.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text38.Font = new System.Drawing.Font("Arial", 7F);
            this.Text38.Indicator = null;
            this.Text38.Interaction = null;
            this.Text38.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text38.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // Number format with two-place grouping by comma and decimal point; for example
            // 1234567.891 prints as 1,234,567.89. The same format is repeated on every amount cell
            // so detail lines, subtotals and totals look alike.
            this.Text38.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text38.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text39 = new global::Stimulsoft.Report.Components.StiText();
            this.Text39.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.4);
            // Text39 has a BeforePrint condition and no Type set, unlike its neighbours, so its
            // shown value comes only from Text39__GetValue and its visibility or style may change
            // per row through Text39_Conditions.
            this.Text39.BeforePrint += new System.EventHandler(this.Text39_Conditions);
            this.Text39.Guid = "1d8d166f7722477dbb5c4da825987017";
            this.Text39.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text39.Name = "Text39";
            this.Text39.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text39__GetValue);
            this.Text39.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text39.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text39.Font = new System.Drawing.Font("Arial", 7F);
            this.Text39.Indicator = null;
            this.Text39.Interaction = null;
            this.Text39.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text39.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text39.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text39.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text43 = new global::Stimulsoft.Report.Components.StiText();
            this.Text43.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 1.6, 0.4);
            this.Text43.Guid = "c905d8cb56c24d6faeb44003980af470";
            this.Text43.Name = "Text43";
            this.Text43.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text43__GetValue);
            this.Text43.Type = global::Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text43.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text43.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text43.Font = new System.Drawing.Font("Arial", 7F);
            this.Text43.Indicator = null;
            this.Text43.Interaction = null;
            this.Text43.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text43.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text43.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.DataBand2.DataRelationName = null;
            this.DataBand2.Interaction = null;
            this.DataBand2.MasterComponent = null;
            // Group footer at height 1: a 0.2 high rule line on top and the subtotal row at offset
            // 0.4. Its BeforePrint condition can suppress or restyle the whole subtotal block per
            // group.
            this.GroupFooterBand2 = new global::Stimulsoft.Report.Components.StiGroupFooterBand();
            this.GroupFooterBand2.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 10.4, 19, 1);
            this.GroupFooterBand2.BeforePrint += new System.EventHandler(this.GroupFooterBand2_Conditions);
            this.GroupFooterBand2.Guid = "766ffe01af7c4c83b2d6f4f3f30485eb";
            this.GroupFooterBand2.Name = "GroupFooterBand2";
            this.GroupFooterBand2.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupFooterBand2.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text44 = new global::Stimulsoft.Report.Components.StiText();
            this.Text44.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0.8, 0.4, 1, 0.4);
            this.Text44.Guid = "f89001311c15479790cd3f7044312d14";
            this.Text44.Name = "Text44";
            this.Text44.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text44__GetValue);
            // Footer cells use Expression type because they show computed values such as group
            // sums, not a single column of the current row.
            this.Text44.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text44.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text44.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text44.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text44.Indicator = null;
            this.Text44.Interaction = null;
            this.Text44.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text44.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text44.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text45 = new global::Stimulsoft.Report.Components.StiText();
            this.Text45.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(1.8, 0.4, 8.6, 0.4);
            this.Text45.Guid = "a17ef4e0a3ea44e3a9374581608d12ff";
            this.Text45.Name = "Text45";
            this.Text45.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text45__GetValue);
            this.Text45.Type = global::Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text45.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text45.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text45.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text45.Indicator = null;
            this.Text45.Interaction = null;
            this.Text45.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text45.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text45.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text46 = new global::Stimulsoft.Report.Components.StiText();
            this.Text46.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(10.4, 0.4, 4.2, 0.4);
            this.Text46.Guid = "b2423f8f472540b29caea47750a79644";
            this.Text46.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text46.Name = "Text46";
            this.Text46.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text46__GetValue);
            this.Text46.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text46.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text46.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text46.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text46.Indicator = null;
            this.Text46.Interaction = null;
            this.Text46.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text46.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text46.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text46.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text47 = new global::Stimulsoft.Report.Components.StiText();
            this.Text47.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0.4, 4.2, 0.4);
            this.Text47.BeforePrint += new System.EventHandler(this.Text47_Conditions);
            this.Text47.Guid = "45f55ea97c754bcfab90f104be90b704";
            this.Text47.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text47.Name = "Text47";
            this.Text47.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text47__GetValue);
            this.Text47.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text47.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text47.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text47.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text47.Indicator = null;
            this.Text47.Interaction = null;
            this.Text47.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text47.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text47.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text47.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text48 = new global::Stimulsoft.Report.Components.StiText();
            // Text48 and Text49 have no GetValue handler, so they print no text; they serve only
            // as bottom-border rules above the subtotal, split at 14.6 so the right-hand rule can
            // be hidden on its own through Text49_Conditions.
            this.Text48.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 14.4, 0.2);
            this.Text48.Guid = "e34dcc599977470c8f568a3f077cb424";
            this.Text48.Name = "Text48";
            this.Text48.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text48.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text48.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text48.Font = new System.Drawing.Font("Arial", 8F);
            this.Text48.Indicator = null;
            this.Text48.Interaction = null;
            this.Text48.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text48.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text48.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text49 = new global::Stimulsoft.Report.Components.StiText();
            this.Text49.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.2);
            this.Text49.BeforePrint += new System.EventHandler(this.Text49_Conditions);
            this.Text49.Guid = "684630dc49bf4c659f00d662c8136129";
            this.Text49.Name = "Text49";
            this.Text49.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text49.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text49.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text49.Font = new System.Drawing.Font("Arial", 8F);
            this.Text49.Indicator = null;
            this.Text49.Interaction = null;
            this.Text49.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text49.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text49.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand2.Interaction = null;
            // Report summary band prints once after all data, holding the grand totals in a 10
            // point bold font so they stand out from the 7 point subtotals.
            this.ReportSummaryBand2 = new global::Stimulsoft.Report.Components.StiReportSummaryBand();
            this.ReportSummaryBand2.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 12.2, 19, 1.4);
            this.ReportSummaryBand2.Guid = "e99f65450b204707b1a890e8714430ad";
            this.ReportSummaryBand2.Name = "ReportSummaryBand2";
            this.ReportSummaryBand2.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.ReportSummaryBand2.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text50 = new global::Stimulsoft.Report.Components.StiText();
            this.Text50.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(7.4, 0.4, 2.6, 0.4);
            this.Text50.Guid = "b32904998045456082a57d22b6884446";
            this.Text50.Name = "Text50";
            this.Text50.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text50__GetValue);
            this.Text50.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text50.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text50.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text50.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
            this.Text50.Indicator = null;
            this.Text50.Interaction = null;
            this.Text50.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text50.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text50.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text51 = new global::Stimulsoft.Report.Components.StiText();
            this.Text51.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(10.4, 0.4, 4.2, 0.4);
            this.Text51.Guid = "f415b5959cd2423ca860289e55cb92a7";
            this.Text51.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text51.Name = "Text51";
            this.Text51.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text51__GetValue);
            this.Text51.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text51.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text51.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text51.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
            this.Text51.Indicator = null;
            this.Text51.Interaction = null;
            this.Text51.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text51.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text51.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text51.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text52 = new global::Stimulsoft.Report.Components.StiText();
            this.Text52.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0.4, 4.2, 0.4);
            this.Text52.BeforePrint += new System.EventHandler(this.Text52_Conditions);
            this.Text52.Guid = "fce8138f482143f39e35e4e8d5de6cb4";
            this.Text52.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text52.Name = "Text52";
            this.Text52.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text52__GetValue);
            // Text52 uses type None, unlike the other total cells, so nothing is bound by default
            // and its output depends entirely on Text52__GetValue.
            this.Text52.Type = global::Stimulsoft.Report.Components.StiSystemTextType.None;
            this.Text52.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text52.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text52.Font = new System.Drawing.Font("Arial", 10F, System.Drawing.FontStyle.Bold);
            this.Text52.Indicator = null;
            this.Text52.Interaction = null;
            this.Text52.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text52.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text52.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text52.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text53 = new global::Stimulsoft.Report.Components.StiText();
            // Text53 and Text54 repeat the split rule pattern above the grand totals; keep the
            // split at 14.6 aligned with the second amount column.
            this.Text53.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 14.4, 0.2);
            this.Text53.Guid = "68f1b94788d14a3fb2f8ef3e0adbcc83";
            this.Text53.Name = "Text53";
            this.Text53.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text53.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text53.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text53.Font = new System.Drawing.Font("Arial", 8F);
            this.Text53.Indicator = null;
            this.Text53.Interaction = null;
            this.Text53.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text53.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text53.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text54 = new global::Stimulsoft.Report.Components.StiText();
            this.Text54.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.2);
            this.Text54.BeforePrint += new System.EventHandler(this.Text54_Conditions);
            this.Text54.Guid = "4f9b1742763041bdb1613dc43f265b90";
            this.Text54.Name = "Text54";
            this.Text54.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text54.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text54.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text54.Font = new System.Drawing.Font("Arial", 8F);
            this.Text54.Indicator = null;
            this.Text54.Interaction = null;
            this.Text54.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text54.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text54.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.ReportSummaryBand2.Interaction = null;
            this.Page2.ExcelSheetValue = null;
            this.Page2.Interaction = null;
            // Page margins of 1 on every side with a 21 by 29.7 page leave a printable width of
            // 19, which is why every band is 19 wide.
            this.Page2.Margins = new global::Stimulsoft.Report.Components.StiMargins(1, 1, 1, 1);
            this.Page2_Watermark = new global::Stimulsoft.Report.Components.StiWatermark();
            this.Page2_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            this.Page2_Watermark.Image = null;
            // Watermark text brush has alpha 50 out of 255, so any watermark text prints faint
            // behind the content.
            this.Page2_Watermark.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(50)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0))))));
            // Page3 is a second page of the same size that repeats the header, column titles,
            // groups and totals with its own set of components.
            this.Page3 = new global::Stimulsoft.Report.Components.StiPage();
            this.Page3.Guid = "604d39de77b04387b5137b45aeef8a85";
            this.Page3.Name = "Page3";
            this.Page3.PageHeight = 29.7;
            this.Page3.PageWidth = 21;
            this.Page3.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 2d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Page3.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.PageHeaderBand3 = new global::Stimulsoft.Report.Components.StiPageHeaderBand();
            // CanShrink lets the header lose empty space when its text fields print nothing, so
            // blank company lines do not leave a gap.
            this.PageHeaderBand3.CanShrink = true;
            this.PageHeaderBand3.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 0.4, 19, 3.6);
            this.PageHeaderBand3.Guid = "642507a01bf24ecd93350c26a571445d";
            this.PageHeaderBand3.Name = "PageHeaderBand3";
            this.PageHeaderBand3.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.PageHeaderBand3.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text58 = new global::Stimulsoft.Report.Components.StiText();
            this.Text58.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(13.4, 0.8, 5.6, 0.4);
            this.Text58.Guid = "a13a43e126b24687bc57cce67a2eb2db";
            this.Text58.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text58.Name = "Text58";
            this.Text58.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text58__GetValue);
            this.Text58.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text58.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text58.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text58.Font = new System.Drawing.Font("Arial", 9F);
            this.Text58.Indicator = null;
            this.Text58.Interaction = null;
            this.Text58.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text58.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(102)))), ((int)(((byte)(77)))), ((int)(((byte)(38))))));
            // Long date format "D" follows the current culture, so the printed date text depends
            // on the machine culture at run time.
            this.Text58.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiDateFormatService("D", " ");
            this.Text58.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text63 = new global::Stimulsoft.Report.Components.StiText();
            this.Text63.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(13.4, 0, 5.6, 0.4);
            this.Text63.Guid = "3d9abb98b2fc44589735fbb67f888e48";
            this.Text63.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text63.Name = "Text63";
            this.Text63.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text63__GetValue);
            this.Text63.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text63.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text63.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text63.Font = new System.Drawing.Font("Arial", 9F);
            this.Text63.Indicator = null;
            this.Text63.Interaction = null;
            this.Text63.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text63.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(102)))), ((int)(((byte)(77)))), ((int)(((byte)(38))))));
            this.Text63.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiDateFormatService("D", " ");
            this.Text63.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text64 = new global::Stimulsoft.Report.Components.StiText();
            this.Text64.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(5.6, 3, 7.8, 0.4);
            this.Text64.Guid = "1a0769cd7ee9491aa27acb5281ead20d";
            this.Text64.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text64.Name = "Text64";
            this.Text64.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text64__GetValue);
            this.Text64.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text64.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text64.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text64.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text64.Indicator = null;
            this.Text64.Interaction = null;
            this.Text64.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text64.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text64.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text65 = new global::Stimulsoft.Report.Components.StiText();
            this.Text65.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(6.2, 2.2, 6.8, 0.4);
            this.Text65.Guid = "b24fea01de834405a3a1cc491b47da43";
            this.Text65.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text65.Name = "Text65";
            this.Text65.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text65__GetValue);
            this.Text65.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text65.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text65.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text65.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text65.Indicator = null;
            this.Text65.Interaction = null;
            this.Text65.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text65.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text65.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text80 = new global::Stimulsoft.Report.Components.StiText();
            this.Text80.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(6.2, 2.6, 6.8, 0.4);
            this.Text80.Guid = "b033a29ce28644ddaf2f15da399e9e39";
            this.Text80.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text80.Name = "Text80";
            this.Text80.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text80__GetValue);
            this.Text80.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text80.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text80.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text80.Font = new System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Bold);
            this.Text80.Indicator = null;
            this.Text80.Interaction = null;
            this.Text80.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text80.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text80.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text59 = new global::Stimulsoft.Report.Components.StiText();
            this.Text59.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 0, 11.8, 0.4);
            this.Text59.Guid = "84ef29242ab74cbf84456283c5853fcf";
            this.Text59.Name = "Text59";
            this.Text59.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text59__GetValue);
            this.Text59.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text59.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text59.Font = new System.Drawing.Font("Arial", 8F);
            this.Text59.Indicator = null;
            this.Text59.Interaction = null;
            this.Text59.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text59.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // The third StiTextOptions flag is word wrap; it is on only for Text59 and Text62, so
            // long values in those fields wrap inside the box while the other header lines stay on
            // one line.
            this.Text59.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text60 = new global::Stimulsoft.Report.Components.StiText();
            this.Text60.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 2, 12.2, 0.4);
            this.Text60.Guid = "553d81bb9e444b7688fdc5c3dc2e75b9";
            this.Text60.Name = "Text60";
            this.Text60.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text60__GetValue);
            this.Text60.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text60.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text60.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text60.Font = new System.Drawing.Font("Arial", 8F);
            this.Text60.Indicator = null;
            this.Text60.Interaction = null;
            this.Text60.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text60.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text60.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text61 = new global::Stimulsoft.Report.Components.StiText();
            this.Text61.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 0.8, 11.8, 0.4);
            this.Text61.Guid = "c57a42fcbfb640b9af6b3728ebdae5db";
            this.Text61.Name = "Text61";
            this.Text61.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text61__GetValue);
            this.Text61.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text61.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text61.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text61.Font = new System.Drawing.Font("Arial", 8F);
            this.Text61.Indicator = null;
            this.Text61.Interaction = null;
            this.Text61.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text61.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text61.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text62 = new global::Stimulsoft.Report.Components.StiText();
            this.Text62.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 1.2, 8.8, 0.4);
            this.Text62.Guid = "570a22a3112743eda9ffa2fcfca39b53";
            this.Text62.Name = "Text62";
            this.Text62.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text62__GetValue);
            this.Text62.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text62.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text62.Font = new System.Drawing.Font("Arial", 8F);
            this.Text62.Indicator = null;
            this.Text62.Interaction = null;
            this.Text62.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text62.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text62.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, true, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text100 = new global::Stimulsoft.Report.Components.StiText();
            this.Text100.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 1.6, 12.2, 0.4);
            this.Text100.Guid = "5a75163d58434dbca44704d08c3a2979";
            this.Text100.Name = "Text100";
            this.Text100.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text100__GetValue);
            this.Text100.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text100.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text100.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text100.Font = new System.Drawing.Font("Arial", 8F);
            this.Text100.Indicator = null;
            this.Text100.Interaction = null;
            this.Text100.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text100.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text100.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text111 = new global::Stimulsoft.Report.Components.StiText();
            this.Text111.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 0.4, 12.2, 0.4);
            this.Text111.Guid = "976e6266df2e4b2abd5ce9de76c2d7aa";
            this.Text111.Name = "Text111";
            this.Text111.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text111__GetValue);
            this.Text111.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text111.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text111.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text111.Font = new System.Drawing.Font("Arial", 8F);
            this.Text111.Indicator = null;
            this.Text111.Interaction = null;
            this.Text111.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text111.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text111.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.PageHeaderBand3.Interaction = null;
            // Column title row printed once above the data; its cells must keep the same x
            // positions and widths as the amount columns beneath them.
            this.HeaderBand3 = new global::Stimulsoft.Report.Components.StiHeaderBand();
            this.HeaderBand3.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 4.8, 19, 0.8);
            this.HeaderBand3.Guid = "b87db0eb439f4b9ab279f669723a1aaf";
            this.HeaderBand3.Name = "HeaderBand3";
            this.HeaderBand3.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.HeaderBand3.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text71 = new global::Stimulsoft.Report.Components.StiText();
            this.Text71.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0.2, 0.2, 10.2, 0.4);
            this.Text71.Guid = "e167191b32d3490fbbcb073d0177a434";
            this.Text71.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text71.Name = "Text71";
            this.Text71.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text71__GetValue);
            this.Text71.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text71.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text71.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text71.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text71.Indicator = null;
            this.Text71.Interaction = null;
            this.Text71.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text71.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text71.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text72 = new global::Stimulsoft.Report.Components.StiText();
            this.Text72.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(10.4, 0.2, 4.2, 0.4);
            this.Text72.Guid = "beb73294778247bc9697fabce64041dc";
            this.Text72.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text72.Name = "Text72";
            this.Text72.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text72__GetValue);
            this.Text72.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text72.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text72.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text72.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text72.Indicator = null;
            this.Text72.Interaction = null;
            this.Text72.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text72.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text72.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text74 = new global::Stimulsoft.Report.Components.StiText();
            this.Text74.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0.2, 4.2, 0.4);
            // Text74 has a BeforePrint condition, matching the conditions on the second amount
            // column, so the title can be hidden together with its data.
            this.Text74.BeforePrint += new System.EventHandler(this.Text74_Conditions);
            this.Text74.Guid = "3f966d6930c7426985aff275bc388dba";
            this.Text74.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Center;
            this.Text74.Name = "Text74";
            this.Text74.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text74__GetValue);
            this.Text74.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text74.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.All, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text74.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text74.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold);
            this.Text74.Indicator = null;
            this.Text74.Interaction = null;
            this.Text74.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text74.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text74.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.HeaderBand3.Interaction = null;
            this.GroupHeaderBand4 = new global::Stimulsoft.Report.Components.StiGroupHeaderBand();
            this.GroupHeaderBand4.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 6.4, 19, 0.2);
            // GroupHeaderBand4 takes its group key from GroupHeaderBand4__GetValue; with a height
            // of 0.2 it prints nothing of its own and mainly marks where the group breaks and its
            // footer starts.
            this.GroupHeaderBand4.GetValue += new global::Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand4__GetValue);
            this.GroupHeaderBand4.Guid = "999cafec28034ff3baa3fff90926da05";
            this.GroupHeaderBand4.Name = "GroupHeaderBand4";
            this.GroupHeaderBand4.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupHeaderBand4.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupHeaderBand4.Interaction = null;
            // GroupHeaderBand5 is a second, nested group level inside GroupHeaderBand4; each
            // nested group closes before its parent, so GroupFooterBand4 prints before
            // GroupFooterBand5.
            this.GroupHeaderBand5 = new global::Stimulsoft.Report.Components.StiGroupHeaderBand();
            this.GroupHeaderBand5.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 7.4, 19, 0.2);
            this.GroupHeaderBand5.GetValue += new global::Stimulsoft.Report.Events.StiValueEventHandler(this.GroupHeaderBand5__GetValue);
            this.GroupHeaderBand5.Guid = "690bb37002eb43e48dea3a4ad30a4254";
            this.GroupHeaderBand5.Name = "GroupHeaderBand5";
            this.GroupHeaderBand5.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupHeaderBand5.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.GroupHeaderBand5.Interaction = null;
            this.DataBand3 = new global::Stimulsoft.Report.Components.StiDataBand();
            this.DataBand3.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 8.4, 19, 0.4);
            this.DataBand3.BeforePrint += new System.EventHandler(this.DataBand3_Conditions);
            this.DataBand3.GetFilter += new global::Stimulsoft.Report.Events.StiFilterEventHandler(this.DataBand3__GetFilter);
            this.DataBand3.DataSourceName = "sp_conEstadoResultadoDetallado";
            this.DataBand3.Guid = "b561f4a75ec34b1e83eab8ddf330bb30";
            this.DataBand3.Name = "DataBand3";
            // Same two-key sort as DataBand2; the group keys of GroupHeaderBand4 and
            // GroupHeaderBand5 must follow this order or the same group will split into several
            // pieces.
            this.DataBand3.Sort = new string[] {
        "ASC",
        "cuentaER",
        "ASC",
        "cuenta"};
            this.DataBand3.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.DataBand3.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.DataBand3.BusinessObjectGuid = null;
            this.Text77 = new global::Stimulsoft.Report.Components.StiText();
            this.Text77.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(1.8, 0, 8.6, 0.4);
            this.Text77.Guid = "78fe9e7b31494e539334e68da215e8b6";
            this.Text77.Name = "Text77";
            this.Text77.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text77__GetValue);
            this.Text77.Type = global::Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text77.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text77.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text77.Font = new System.Drawing.Font("Arial", 7F);
            this.Text77.Indicator = null;
            this.Text77.Interaction = null;
            this.Text77.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text77.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text77.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text78 = new global::Stimulsoft.Report.Components.StiText();
            this.Text78.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(10.4, 0, 4.2, 0.4);
            this.Text78.Guid = "a2217eb314784e3bb2088879ccf3bf37";
            this.Text78.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text78.Name = "Text78";
            this.Text78.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text78__GetValue);
            this.Text78.Type = global::Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text78.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text78.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text78.Font = new System.Drawing.Font("Arial", 7F);
            this.Text78.Indicator = null;
            this.Text78.Interaction = null;
            this.Text78.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text78.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text78.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text78.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text79 = new global::Stimulsoft.Report.Components.StiText();
            this.Text79.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.4);
            this.Text79.BeforePrint += new System.EventHandler(this.Text79_Conditions);
            this.Text79.Guid = "e55dd0b90a6c4d41a379beaf85bc242c";
            this.Text79.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text79.Name = "Text79";
            this.Text79.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text79__GetValue);
            this.Text79.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text79.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text79.Font = new System.Drawing.Font("Arial", 7F);
            this.Text79.Indicator = null;
            this.Text79.Interaction = null;
            this.Text79.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text79.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text79.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text79.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text82 = new global::Stimulsoft.Report.Components.StiText();
            this.Text82.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 1.6, 0.4);
            this.Text82.Guid = "c1f4fa6ffc2b449393b835cfa6286038";
            this.Text82.Name = "Text82";
            this.Text82.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text82__GetValue);
            this.Text82.Type = global::Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text82.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text82.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text82.Font = new System.Drawing.Font("Arial", 7F);
            this.Text82.Indicator = null;
            this.Text82.Interaction = null;
            this.Text82.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text82.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text82.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.DataBand3.DataRelationName = null;
            this.DataBand3.Interaction = null;
            this.DataBand3.MasterComponent = null;
            this.GroupFooterBand4 = new global::Stimulsoft.Report.Components.StiGroupFooterBand();
            this.GroupFooterBand4.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 9.6, 19, 1);
            this.GroupFooterBand4.BeforePrint += new System.EventHandler(this.GroupFooterBand4_Conditions);
            this.GroupFooterBand4.Guid = "c0124d89f321451c8ec3ce68064ec9ab";
            this.GroupFooterBand4.Name = "GroupFooterBand4";
            this.GroupFooterBand4.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupFooterBand4.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text83 = new global::Stimulsoft.Report.Components.StiText();
            this.Text83.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0.8, 0.4, 1, 0.4);
            this.Text83.Guid = "260f3b16d19a466c96091b9aed9ccf6a";
            this.Text83.Name = "Text83";
            this.Text83.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text83__GetValue);
            this.Text83.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text83.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text83.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text83.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text83.Indicator = null;
            this.Text83.Interaction = null;
            this.Text83.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text83.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text83.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text84 = new global::Stimulsoft.Report.Components.StiText();
            // Text84 is 8.4 wide, not 8.6 like the detail description, leaving a small gap before
            // the first amount column.
            this.Text84.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(1.8, 0.4, 8.4, 0.4);
            this.Text84.Guid = "6b0d343c002b4c6e9c77982e6a12b6d1";
            this.Text84.Name = "Text84";
            this.Text84.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text84__GetValue);
            this.Text84.Type = global::Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text84.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text84.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text84.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text84.Indicator = null;
            this.Text84.Interaction = null;
            this.Text84.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text84.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text84.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text85 = new global::Stimulsoft.Report.Components.StiText();
            this.Text85.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(10.4, 0.4, 4.2, 0.4);
            this.Text85.Guid = "ffcb8cfc61ba492eaea7be4056873ce5";
            this.Text85.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text85.Name = "Text85";
            this.Text85.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text85__GetValue);
            this.Text85.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text85.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text85.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text85.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text85.Indicator = null;
            this.Text85.Interaction = null;
            this.Text85.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text85.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text85.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text85.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text86 = new global::Stimulsoft.Report.Components.StiText();
            this.Text86.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0.4, 4.2, 0.4);
            this.Text86.BeforePrint += new System.EventHandler(this.Text86_Conditions);
            this.Text86.Guid = "b9a95ca5ada4422c88fe26782f6a610f";
            this.Text86.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text86.Name = "Text86";
            this.Text86.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text86__GetValue);
            this.Text86.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text86.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text86.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text86.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text86.Indicator = null;
            this.Text86.Interaction = null;
            this.Text86.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text86.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text86.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text86.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // Text88 and Text70 are empty boxes drawn only for their bottom border, forming the
            // rule above the subtotal; Text88 covers only the second amount column so
            // Text88_Conditions can hide it separately.
            this.Text88 = new global::Stimulsoft.Report.Components.StiText();
            this.Text88.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.2);
            this.Text88.BeforePrint += new System.EventHandler(this.Text88_Conditions);
            this.Text88.Guid = "40eb77e3a7e14fe18c38f63e293dec98";
            this.Text88.Name = "Text88";
            this.Text88.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text88.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text88.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text88.Font = new System.Drawing.Font("Arial", 8F);
            this.Text88.Indicator = null;
            this.Text88.Interaction = null;
            this.Text88.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text88.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text88.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text70 = new global::Stimulsoft.Report.Components.StiText();
            this.Text70.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 14.4, 0.2);
            this.Text70.Guid = "f2e2b5ee0c6548379bb66d266e9adfcc";
            this.Text70.Name = "Text70";
            this.Text70.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text70.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text70.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text70.Font = new System.Drawing.Font("Arial", 8F);
            this.Text70.Indicator = null;
            this.Text70.Interaction = null;
            this.Text70.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text70.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text70.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand4.Interaction = null;
            this.GroupFooterBand5 = new global::Stimulsoft.Report.Components.StiGroupFooterBand();
            // GroupFooterBand5 is 0.6 high with no rule line; its totals sit at offset 0.2 and it
            // has its own BeforePrint condition.
            this.GroupFooterBand5.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 11.4, 19, 0.6);
            this.GroupFooterBand5.BeforePrint += new System.EventHandler(this.GroupFooterBand5_Conditions);
            this.GroupFooterBand5.Guid = "65eac8b44d334618aa4fe8f74d9b9fa7";
            this.GroupFooterBand5.Name = "GroupFooterBand5";
            this.GroupFooterBand5.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.GroupFooterBand5.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text89 = new global::Stimulsoft.Report.Components.StiText();
            this.Text89.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(1.8, 0.2, 8.4, 0.4);
            this.Text89.Guid = "5fa072c44964431a808a726a37cf2821";
            this.Text89.Name = "Text89";
            this.Text89.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text89__GetValue);
            this.Text89.Type = global::Stimulsoft.Report.Components.StiSystemTextType.DataColumn;
            this.Text89.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text89.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text89.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text89.Indicator = null;
            this.Text89.Interaction = null;
            this.Text89.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text89.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text89.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text90 = new global::Stimulsoft.Report.Components.StiText();
            this.Text90.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(10.4, 0.2, 4.2, 0.4);
            this.Text90.Guid = "919038b25d164ed4b1a1b2087b87e713";
            this.Text90.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text90.Name = "Text90";
            this.Text90.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text90__GetValue);
            this.Text90.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text90.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text90.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text90.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text90.Indicator = null;
            this.Text90.Interaction = null;
            this.Text90.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text90.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text90.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text90.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text91 = new global::Stimulsoft.Report.Components.StiText();
            this.Text91.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0.2, 4.2, 0.4);
            this.Text91.BeforePrint += new System.EventHandler(this.Text91_Conditions);
            this.Text91.Guid = "644452efc82748489edfd28bf28de2a6";
            this.Text91.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text91.Name = "Text91";
            this.Text91.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text91__GetValue);
            this.Text91.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text91.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text91.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text91.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text91.Indicator = null;
            this.Text91.Interaction = null;
            this.Text91.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text91.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text91.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text91.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.GroupFooterBand5.Interaction = null;
            // FooterBand1 prints after the last row of DataBand3 and holds the overall totals of
            // this page's data; it has no Guid set, unlike the other bands.
            this.FooterBand1 = new global::Stimulsoft.Report.Components.StiFooterBand();
            this.FooterBand1.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0, 12.8, 19, 1);
            this.FooterBand1.BeforePrint += new System.EventHandler(this.FooterBand1_Conditions);
            this.FooterBand1.Name = "FooterBand1";
            this.FooterBand1.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.FooterBand1.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text97 = new global::Stimulsoft.Report.Components.StiText();
            this.Text97.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0.2, 0.4, 9.6, 0.4);
            this.Text97.Guid = "33bfefab2e7a4f87a38abe7618c36023";
            this.Text97.Name = "Text97";
            this.Text97.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text97__GetValue);
            this.Text97.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text97.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text97.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text97.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text97.Indicator = null;
            this.Text97.Interaction = null;
            this.Text97.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text97.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text97.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text98 = new global::Stimulsoft.Report.Components.StiText();
            this.Text98.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(10.4, 0.4, 4.2, 0.4);
            this.Text98.Guid = "08689c61114f4c5496ff68ccfc8b73bd";
            this.Text98.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text98.Name = "Text98";
            this.Text98.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text98__GetValue);
            this.Text98.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text98.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text98.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text98.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text98.Indicator = null;
            this.Text98.Interaction = null;
            this.Text98.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text98.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text98.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text98.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text99 = new global::Stimulsoft.Report.Components.StiText();
            this.Text99.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0.4, 4.2, 0.4);
            this.Text99.BeforePrint += new System.EventHandler(this.Text99_Conditions);
            this.Text99.Guid = "0b29a8d340d244828a6bdb353fb9d736";
            this.Text99.HorAlignment = global::Stimulsoft.Base.Drawing.StiTextHorAlignment.Right;
            this.Text99.Name = "Text99";
            this.Text99.GetValue += new global::Stimulsoft.Report.Events.StiGetValueEventHandler(this.Text99__GetValue);
            this.Text99.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text99.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.None, System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105))))), 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))), ((int)(((byte)(105)))))), false);
            this.Text99.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text99.Font = new System.Drawing.Font("Arial", 7F, System.Drawing.FontStyle.Bold);
            this.Text99.Indicator = null;
            this.Text99.Interaction = null;
            this.Text99.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text99.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text99.TextFormat = new global::Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text99.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text101 = new global::Stimulsoft.Report.Components.StiText();
            // Text101 and Text69 again draw a split rule above the final totals; keep them matched
            // to the amount columns.
            this.Text101.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(14.6, 0, 4.2, 0.2);
            this.Text101.BeforePrint += new System.EventHandler(this.Text101_Conditions);
            this.Text101.Guid = "39b152e752a049bc9b3fef348747aebb";
            this.Text101.Name = "Text101";
            this.Text101.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text101.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text101.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            this.Text101.Font = new System.Drawing.Font("Arial", 8F);
            this.Text101.Indicator = null;
            this.Text101.Interaction = null;
            this.Text101.Margins = new global::Stimulsoft.Report.Components.StiMargins(0d, 0d, 0d, 0d);
            this.Text101.TextBrush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            this.Text101.TextOptions = new global::Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            this.Text69 = new global::Stimulsoft.Report.Components.StiText();
            this.Text69.ClientRectangle = new global::Stimulsoft.Base.Drawing.RectangleD(0.2, 0, 14.4, 0.2);
            this.Text69.Guid = "a0309c406bb649c585d6b8c5a8ee1858";
            this.Text69.Name = "Text69";
            this.Text69.Type = global::Stimulsoft.Report.Components.StiSystemTextType.Expression;
            this.Text69.Border = new global::Stimulsoft.Base.Drawing.StiBorder(global::Stimulsoft.Base.Drawing.StiBorderSides.Bottom, System.Drawing.Color.Black, 1d, global::Stimulsoft.Base.Drawing.StiPenStyle.Solid, false, 4d, new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black), false);
            this.Text69.Brush = new global::Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // Layout setup continues in the next stage; it must run last here because the
            // components made in this method have to exist before later code links them to their
            // bands.
            InitializeComponent3();
        }
    }
}
