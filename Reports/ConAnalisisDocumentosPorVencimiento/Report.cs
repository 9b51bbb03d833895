/*
 * Event handlers for a Stimulsoft report that lists documents with debit, credit, balance and
 * due-date columns, grouped by cuenta and then by ctacte. Row fields come from the
 * sp_conAnalisisCtaCte data source, and header data from sp_Registro_Sel and report variables.
 * GetValue handlers supply each text cell's content, and most pass the value through
 * CheckExcelValue and then the component's own TextFormat. The _Conditions handlers disable bands
 * and cells according to Resumen or Condicion: a Resumen of 0 disables the customer group header,
 * HeaderBand2 and the detail cells Text117 to Text128, while a Resumen of 1 disables HeaderBand3.
 * Text127 and its AfterPrint handler share Saldoenlinea to print a running balance, and the two
 * _GetValue_End methods supply final text for Text74 and the page counter.
 */
#region Using directives

using System;
using System.Data;
using System.Drawing;
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Base.Chart;
using Stimulsoft.Base.Json;
using Stimulsoft.Base.Localization;
using Stimulsoft.Base.Meters;
using Stimulsoft.Report;
using Stimulsoft.Report.Gauge;
using Stimulsoft.Report.Maps;
using Stimulsoft.Report.CrossTab;
using Stimulsoft.Report.Dashboard;
using Stimulsoft.Report.Design;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Components;

#endregion Using directives

namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region Methods

        /// <summary>
        /// Final text for Text74. Both sums are converted to decimal through ChangeType, and Sum2
        /// is subtracted from Sum1 before CheckExcelValue and Text74's format are applied. For
        /// example, a Sum1 of 1500 and a Sum2 of 400 give 1100. If Sum2 is larger than Sum1, the
        /// result is negative.
        /// </summary>
        public string Text74_GetValue_End(StiComponent sender)
        {
            return Text74.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text74_Sum1.GetValue(), typeof(decimal), true) - (decimal)ChangeType(Text74_Sum2.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Hides the component it is attached to when Condicion is 1, and any other value leaves it
        /// as designed. The border is cloned before Side is set to None, so the change is made on a
        /// copy assigned to this component rather than on the Border instance it held. Enabled =
        /// false keeps the component out of the rendered output.
        /// </summary>
        private void Por_Cuenta_Conditions(object sender, EventArgs e)
        {
            if (Condicion == 1)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Fixed report title. The trailing \r\n is part of the text, so the cell holds an
            // empty second line.
            e.Value = "Análisis de Documentos por Vencimiento\r\n";
        }

        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The company name is read from the sp_Registro_Sel data source, not from the
            // sp_conAnalisisCtaCte rows that drive the groups.
            e.Value = ToString(sender, sp_Registro_Sel.nombre_fantasia, true);
        }

        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Current date from Today, shown in whatever format Text51.TextFormat defines.
            e.Value = Text51.TextFormat.Format(CheckExcelValue(sender, Today));
        }

        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha :";
        }

        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas :";
        }

        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Both period limits are turned into month-day-year strings with dashes by Format and
            // then joined with " AL ". As a result, Text40.TextFormat receives one finished string
            // rather than dates.
            e.Value = Text40.TextFormat.Format(CheckExcelValue(sender, Format("{0:MM-dd-yyyy}", FECINI) + " AL " + Format("{0:MM-dd-yyyy}", FECFIN)));
        }

        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account range built by plain concatenation of CTAINI and CTAFIN. An empty limit
            // leaves only the " AL " separator on that side.
            e.Value = Text42.TextFormat.Format(CheckExcelValue(sender, CTAINI + " AL " + CTAFIN));
        }

        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The label follows whatever identificadorEmp holds, plus a colon. Text57 builds the
            // same text, and Text95 and Text116 use the identifier without the colon.
            e.Value = ToString(sender, identificadorEmp, true) + ":";
        }

        public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Range from RUTINI to RUTFIN, joined with the same " AL " pattern as the date and
            // account ranges.
            e.Value = Text45.TextFormat.Format(CheckExcelValue(sender, RUTINI + " AL " + RUTFIN));
        }

        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "U.Negocio :";
        }

        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text78.TextFormat.Format(CheckExcelValue(sender, descunineg));
        }

        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The #%# prefix marks the value as one to be resolved later. With StoreToPrinted set,
            // the placeholder is kept on the printed component, and Text65_GetValue_End supplies
            // the real text.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        public string Text65_GetValue_End(StiComponent sender)
        {
            // PageNofM needs the total page count, so it is read here, when the stored Text65
            // value is resolved, rather than in Text65__GetValue.
            return ToString(sender, PageNofM, true);
        }

        public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Outer group key. A new GroupHeaderBand3 is started when cuenta changes from one row
            // to the next.
            e.Value = sp_conAnalisisCtaCte.cuenta;
        }

        public void Text102__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:";
        }

        public void Text103__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account number of the current group row, passed through CheckExcelValue and
            // Text103's format. Text104 prints the matching NombreCuenta.
            e.Value = Text103.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.cuenta));
        }

        public void Text104__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Inner group key, nested inside each cuenta group: one group per ctacte value.
            e.Value = sp_conAnalisisCtaCte.ctacte;
        }

        /// <summary>
        /// Uses the same disabling steps as Por_Cuenta_Conditions, but keyed on Resumen instead of
        /// Condicion. Any Resumen other than 0 leaves this header enabled.
        /// </summary>
        private void GroupHeaderBand4_Conditions(object sender, EventArgs e)
        {
            // The customer group header prints only in detail mode. When Resumen is 0 (totals
            // only) it is disabled.
            if (Resumen == 0)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, identificadorEmp, true) + ":";
        }

        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Customer code printed as ctacte, a dash and digcte. For a ctacte of 12345 and a
            // digcte of 6, the text is 12345-6 before Text58.TextFormat is applied.
            e.Value = Text58.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.ctacte + "-" + sp_conAnalisisCtaCte.digcte));
        }

        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.nomcte, true);
        }

        /// <summary>
        /// Disabled when Resumen is 0, while HeaderBand3 is disabled when Resumen is 1. With 0 or 1
        /// exactly one of the two headers prints, and any other value lets both print.
        /// </summary>
        private void HeaderBand2_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Fixed column headings follow. Several of them end in \r\n, which gives them an empty
        /// second line inside the cell.
        /// </summary>
        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número";
        }

        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha\r\n";
        }

        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Tipo";
        }

        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }

        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
        }

        public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Venc.\r\n";
        }

        public void Text92__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número\r\n";
        }

        public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Tipo Doc.\r\n";
        }

        public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text95__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This heading text is taken from the identificadorEmp variable rather than a fixed
            // string, like the labels in the page header.
            e.Value = ToString(sender, identificadorEmp, true);
        }

        /// <summary>
        /// Mirror of HeaderBand2_Conditions, with the same disabling steps. This band is dropped
        /// only when Resumen is exactly 1.
        /// </summary>
        private void HeaderBand3_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 1)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text110__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void Text115__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text116__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, identificadorEmp, true);
        }

        /// <summary>
        /// When Resumen is 0, the cell gets red text, a transparent background, Arial 8 and no
        /// border, and is then disabled. Text118 to Text128 repeat this exact block with the same
        /// test, so the whole detail line is dropped in that mode, while any other Resumen leaves
        /// every cell enabled.
        /// </summary>
        private void Text117_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text117__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Document date of the current row, formatted by Text117.TextFormat.
            e.Value = Text117.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.fecha));
        }

        private void Text118_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// The tag packs Tipo, numero, linea and fecha, separated by " @ ", and calls ToString with
        /// false, unlike the displayed values. For a Tipo of T, a numero of 15 and a linea of 3,
        /// the tag begins "T @ 15 @ 3 @ " and is followed by the fecha text.
        /// </summary>
        public void Text118__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.Tipo, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.numero, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.linea, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.fecha, false);
        }

        public void Text118__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Only numero is shown in the cell. The other fields appear only in the tag.
            e.Value = ToString(sender, sp_conAnalisisCtaCte.numero, true);
        }

        private void Text119_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text119__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Voucher type from TipoComprobante, converted with ToString and no TextFormat.
            e.Value = ToString(sender, sp_conAnalisisCtaCte.TipoComprobante, true);
        }

        private void Text120_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text120__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Line description from glosa_linea. It is passed as is, so an empty field leaves the
            // cell blank.
            e.Value = ToString(sender, sp_conAnalisisCtaCte.glosa_linea, true);
        }

        private void Text121_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text121__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debit amount of the row, formatted by Text121.TextFormat. It is the same debe that
            // feeds the running balance in Text127.
            e.Value = Text121.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.debe));
        }

        private void Text122_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text122__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Credit amount of the row. It is subtracted from debe in Text127 and
            // Text127_AfterPrint.
            e.Value = Text122.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.haber));
        }

        private void Text123_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// The tag starts with the fixed word OPENDOC, followed by sistema, ctacte, tipo_docto and
        /// num_docto, all joined by " @ ". For example, sistema V, ctacte 12345, tipo_docto FAC and
        /// num_docto 88 give OPENDOC @ V @ 12345 @ FAC @ 88. Text124 builds an identical tag, so
        /// both cells carry the same value.
        /// </summary>
        public void Text123__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = "OPENDOC @ " + ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Text123__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Document type shown in the cell. The same field is the fourth part of the tag.
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tipo_docto, true);
        }

        /// <summary>
        /// The tooltip text comes from the row's tooltipdoc, the same field that Text124's tooltip
        /// uses.
        /// </summary>
        public void Text123__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }

        private void Text124_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text124__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = "OPENDOC @ " + ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Text124__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Document number shown in the cell. It is also the last part of the OPENDOC tag.
            e.Value = ToString(sender, sp_conAnalisisCtaCte.num_docto, true);
        }

        public void Text124__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }

        private void Text125_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text125__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Due date from vencimiento, formatted by Text125.TextFormat.
            e.Value = Text125.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.vencimiento));
        }

        private void Text126_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text126__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Line number from linea. It also appears as the third part of Text118's tag.
            e.Value = ToString(sender, sp_conAnalisisCtaCte.linea, true);
        }

        private void Text127_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Running balance: prints Saldoenlinea plus this row's debe minus haber, without changing
        /// Saldoenlinea. For a Saldoenlinea of 100, a debe of 50 and a haber of 20, the cell shows
        /// 130.
        /// </summary>
        public void Text127__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text127.TextFormat.Format(CheckExcelValue(sender, Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber)));
        }

        /// <summary>
        /// Adds the row's net amount only after the cell is printed, so the next row starts from
        /// this row's printed balance. In the example above, Saldoenlinea becomes 130. If this
        /// addition ran before GetValue, the row would be counted twice in its own cell.
        /// </summary>
        public void Text127_AfterPrint(object sender, EventArgs e)
        {
            Saldoenlinea += sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber;
        }

        private void Text128_Conditions(object sender, EventArgs e)
        {
            if (Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text128__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same ctacte-digcte text as Text58, but built with ToString on each part and without
            // CheckExcelValue or TextFormat.
            e.Value = ToString(sender, sp_conAnalisisCtaCte.ctacte, true) + "-" + ToString(sender, sp_conAnalisisCtaCte.digcte, true);
        }

        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Total label built as "Total " followed by the value of identificadorEmp, then passed
            // through Text63's format.
            e.Value = Text63.TextFormat.Format(CheckExcelValue(sender, "Total " + identificadorEmp));
        }

        #endregion Methods
    }
}
