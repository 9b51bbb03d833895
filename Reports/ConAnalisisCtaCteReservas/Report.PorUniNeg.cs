/*
 * Supplies the values for the rows and totals of a Stimulsoft current-account analysis report
 * grouped by business unit, with every field drawn from the sp_conAnalisisCtaCte data source. Row
 * handlers format dates, amounts and texts through CheckExcelValue and each component's
 * TextFormat, and build tag strings separated by '@' for the document columns. The shared
 * Saldoenlinea field carries a running balance: Text266 shows it plus the current row's debe minus
 * haber, Text266_AfterPrint then adds that difference, and two AfterPrint handlers on group bands
 * set it back to zero. Each total cell sets a placeholder expression at render time and gets its
 * final text from a matching _GetValue_End method that reads that cell's aggregates. The
 * BeginRender handlers re-initialise aggregates and clear cell text as each band starts.
 */
namespace Reports
{
    using System;
    using System.Drawing;
    using System.Drawing.Printing;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Context;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Controls;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Export;
    
    
    public partial class Report : StiReport
    {
        
        #region Event handling methods
        /// <summary>
        /// Zeroes the running balance after this group header prints, so the first detail row under
        /// it starts from 0 and not from the previous group's closing balance.
        /// </summary>
        public void GroupHeaderBand26_AfterPrint(System.Object sender, System.EventArgs e)
        {
            Saldoenlinea = 0;
        }
        
        public void Text256__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Passes the raw fecha through CheckExcelValue and then applies the component's own
            // format; the formatted data cells below follow the same pattern.
            e.Value = Text256.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.fecha));
        }
        
        public void Text257__GetTag(System.Object sender, StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.Tipo, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.numero, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.linea, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.fecha, false);
        }
        
        public void Text257__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.numero, true);
        }
        
        public void Text258__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Maps the numeric Tipo to a one-letter code: 1 gives "I", 2 gives "E" and 3 gives
            // "T". No other Tipo value is mapped here.
            e.Value = ToString(sender, StiFunctionsProgrammingShortcut.Switch(sp_conAnalisisCtaCte.Tipo == 1, "I", sp_conAnalisisCtaCte.Tipo == 2, "E", sp_conAnalisisCtaCte.Tipo == 3, "T"), true);
        }
        
        public void Text259__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.glosa_linea, true);
        }
        
        public void Text260__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // The debe and haber cells show the raw row amounts, while the running balance is
            // handled separately by Text266.
            e.Value = Text260.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.debe));
        }
        
        public void Text261__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text261.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.haber));
        }
        
        public void Text262__GetTag(System.Object sender, StiValueEventArgs e)
        {
            // Builds a tag from the literal OPENDOC followed by sistema, ctacte, tipo_docto and
            // num_docto, all joined by ' @ '. Text263__GetTag builds the same string, so both
            // document cells carry the same tag.
            e.Value = @"OPENDOC @ " + ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }
        
        public void Text262__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tipo_docto, true);
        }
        
        public void Text262__GetToolTip(System.Object sender, StiValueEventArgs e)
        {
            // The tooltip shows tooltipdoc. Text263 uses the same field, so hovering over either
            // document cell gives the same text.
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        
        public void Text263__GetTag(System.Object sender, StiValueEventArgs e)
        {
            e.Value = @"OPENDOC @ " + ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }
        
        public void Text263__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.num_docto, true);
        }
        
        public void Text263__GetToolTip(System.Object sender, StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        
        /// <summary>
        /// Conditional formatting for the due-date cell. It applies only when vencimiento,
        /// converted to DateTime, equals midnight on 1 January 1900.
        /// </summary>
        private void Text264_Conditions(object sender, EventArgs e)
        {
            if ((DateTime)StiReport.ChangeType(sp_conAnalisisCtaCte.vencimiento, typeof(DateTime), true) == new DateTime(1900, 1, 1, 0, 0, 0, 0))
            {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text264__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text264.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.vencimiento));
        }
        
        public void Text265__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.linea, true);
        }
        
        public void Text266__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Shows the balance including the current row before Text266_AfterPrint adds that row
            // in. For rows with debe 100 and haber 0, then debe 0 and haber 30, the cell shows 100
            // and then 70.
            e.Value = Text266.TextFormat.Format(this.CheckExcelValue(sender, Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber)));
        }
        
        public void Text266_AfterPrint(System.Object sender, System.EventArgs e)
        {
            // This runs after the cell has printed. The value shown for this row already included
            // the difference, and the next row starts from the updated total; with the rows above,
            // Saldoenlinea becomes 100 and then 70.
            Saldoenlinea += sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber;
        }
        
        public void Text267__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text267.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.descripcion));
        }
        
        public void Text268__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Business-unit value for the row, formatted like the other data cells.
            e.Value = Text268.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.uni_negocio));
        }
        
        public void GroupFooterBand21_AfterPrint(System.Object sender, System.EventArgs e)
        {
            // Resets the running balance when this group footer finishes, so a following group's
            // balance does not continue from this one.
            Saldoenlinea = 0;
        }
        
        public void Text269__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Fixed label for the account-level total row. It still goes through CheckExcelValue
            // and the component format, like the data cells.
            e.Value = Text269.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }
        
        public void Text270__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Sets a placeholder expression that sums debe over GroupHeaderBand1, and sets
            // StoreToPrinted so the printed component keeps it. The text actually shown is
            // produced later by Text270_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text270_GetValue_End(StiComponent sender)
        {
            // Reads the Text270_Sum aggregate, converts it to decimal through ChangeType and
            // formats it with the component's format.
            return Text270.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text270_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text271__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Uses the same deferred pattern as Text270 for the haber column over
            // GroupHeaderBand1; the shown text comes from Text271_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text271_GetValue_End(StiComponent sender)
        {
            return Text271.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text271_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text272__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // The expression names no group band. The value actually displayed is computed in
            // Text272_GetValue_End from the Text272_Sum1 and Text272_Sum2 aggregates.
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        
        public string Text272_GetValue_End(StiComponent sender)
        {
            // Subtracts Sum2 (haber, following the expression's order) from Sum1 (debe) and takes
            // the absolute value, so the sign is dropped. Debe 500 with haber 800 shows 300, the
            // same as debe 800 with haber 500.
            return Text272.TextFormat.Format(this.CheckExcelValue(sender, (Math.Abs(((decimal)(StiReport.ChangeType(Text272_Sum1.GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType(Text272_Sum2.GetValue(), typeof(decimal), true)))))));
        }
        
        public void Text273__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // The label joins 'Total ' with identificadorEmp. A null identificadorEmp yields just
            // 'Total ' under C# string concatenation.
            e.Value = Text273.TextFormat.Format(this.CheckExcelValue(sender, ("Total " + identificadorEmp)));
        }
        
        public void Text274__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // This total also sums debe over GroupHeaderBand1, but it resolves through its own
            // Text274_Sum aggregate in Text274_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text274_GetValue_End(StiComponent sender)
        {
            return Text274.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text274_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text275__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text275_GetValue_End(StiComponent sender)
        {
            // Formats the Text275_Sum aggregate as decimal, in the same way as
            // Text271_GetValue_End.
            return Text275.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text275_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text276__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;
        }
        
        public string Text276_GetValue_End(StiComponent sender)
        {
            // Computes the same absolute difference as Text272_GetValue_End, using this cell's own
            // Sum1 and Sum2 aggregates.
            return Text276.TextFormat.Format(this.CheckExcelValue(sender, (Math.Abs(((decimal)(StiReport.ChangeType(Text276_Sum1.GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType(Text276_Sum2.GetValue(), typeof(decimal), true)))))));
        }
        
        public void Text291__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Label for the business-unit total row. The amounts on that row aggregate over
            // GroupHeaderBand27 and not over GroupHeaderBand1.
            e.Value = Text291.TextFormat.Format(this.CheckExcelValue(sender, "Total Unidad de Negocios"));
        }
        
        public void Text292__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Sums debe within GroupHeaderBand27; the final text is produced by
            // Text292_GetValue_End from Text292_Sum.
            e.Value = "#%#{Sum(GroupHeaderBand27,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text292_GetValue_End(StiComponent sender)
        {
            return Text292.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text292_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text293__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand27,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text293_GetValue_End(StiComponent sender)
        {
            return Text293.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text293_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text294__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Unlike the Text272 and Text276 expressions, both sums here name GroupHeaderBand27.
            e.Value = "#%#{ Abs( Sum(GroupHeaderBand27, sp_conAnalisisCtaCte.debe)-Sum(GroupHeaderBand27, sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        
        public string Text294_GetValue_End(StiComponent sender)
        {
            // Gives the absolute debe-minus-haber value for the business-unit group, built from
            // Text294_Sum1 and Text294_Sum2.
            return Text294.TextFormat.Format(this.CheckExcelValue(sender, (Math.Abs(((decimal)(StiReport.ChangeType(Text294_Sum1.GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType(Text294_Sum2.GetValue(), typeof(decimal), true)))))));
        }
        
        public void Text277__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // Label for the total row of the whole report. Its amount cells use sums that name no
            // group band.
            e.Value = Text277.TextFormat.Format(this.CheckExcelValue(sender, "Total Informe"));
        }
        
        public void Text278__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            // The expression names no band. The text is produced by Text278_GetValue_End from
            // Text278_Sum.
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text278_GetValue_End(StiComponent sender)
        {
            return Text278.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text278_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text279__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text279_GetValue_End(StiComponent sender)
        {
            return Text279.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text279_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text280__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber))}";
            e.StoreToPrinted = true;
        }
        
        public string Text280_GetValue_End(StiComponent sender)
        {
            // Gives the report-level balance as the absolute difference of the two aggregates, so
            // a net credit and an equal net debit print the same figure.
            return Text280.TextFormat.Format(this.CheckExcelValue(sender, (Math.Abs(((decimal)(StiReport.ChangeType(Text280_Sum1.GetValue(), typeof(decimal), true))) - ((decimal)(StiReport.ChangeType(Text280_Sum2.GetValue(), typeof(decimal), true)))))));
        }
        
        /// <summary>
        /// Restarts this band's total aggregates and clears the text of their cells when the band
        /// begins rendering, so totals from an earlier pass do not carry over. Text117 is cleared
        /// after each of its two aggregates because that one cell is fed by both sums.
        /// </summary>
        public void GroupHeaderBand18__BeginRender(object sender, System.EventArgs e)
        {
            Text118_Sum.Init();
            Text118.TextValue = string.Empty;
            Text119_Sum.Init();
            Text119.TextValue = string.Empty;
            Text117_Sum1.Init();
            Text117.TextValue = string.Empty;
            Text117_Sum2.Init();
            Text117.TextValue = string.Empty;
        }
        
        public void GroupHeaderBand17__BeginRender(object sender, System.EventArgs e)
        {
            // Applies the same reset to the aggregates behind Text125 and Text126, and to the pair
            // behind Text127.
            Text125_Sum.Init();
            Text125.TextValue = string.Empty;
            Text126_Sum.Init();
            Text126.TextValue = string.Empty;
            Text127_Sum1.Init();
            Text127.TextValue = string.Empty;
            Text127_Sum2.Init();
            Text127.TextValue = string.Empty;
        }
        
        public void DataBand5__BeginRender(object sender, System.EventArgs e)
        {
            // Here the reset happens at the start of a data band and not a group header. The
            // aggregates behind Text140, Text141 and Text150 restart each time DataBand5 begins
            // rendering.
            Text140_Sum.Init();
            Text140.TextValue = string.Empty;
            Text141_Sum.Init();
            Text141.TextValue = string.Empty;
            Text150_Sum1.Init();
            Text150.TextValue = string.Empty;
            Text150_Sum2.Init();
            Text150.TextValue = string.Empty;
        }
        
        public void GroupHeaderBand10__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the Text160 and Text161 aggregates and the Text176 pair as
            // GroupHeaderBand10 starts.
            Text160_Sum.Init();
            Text160.TextValue = string.Empty;
            Text161_Sum.Init();
            Text161.TextValue = string.Empty;
            Text176_Sum1.Init();
            Text176.TextValue = string.Empty;
            Text176_Sum2.Init();
            Text176.TextValue = string.Empty;
        }
        
        public void GroupHeaderBand9__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the Text164 and Text165 aggregates and the Text177 pair as GroupHeaderBand9
            // starts.
            Text164_Sum.Init();
            Text164.TextValue = string.Empty;
            Text165_Sum.Init();
            Text165.TextValue = string.Empty;
            Text177_Sum1.Init();
            Text177.TextValue = string.Empty;
            Text177_Sum2.Init();
            Text177.TextValue = string.Empty;
        }
        
        public void DataBand1__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the aggregates of DataBand1's total cells each time that data band begins
            // rendering.
            Text168_Sum.Init();
            Text168.TextValue = string.Empty;
            Text169_Sum.Init();
            Text169.TextValue = string.Empty;
            Text178_Sum1.Init();
            Text178.TextValue = string.Empty;
            Text178_Sum2.Init();
            Text178.TextValue = string.Empty;
        }
        
        public void GroupHeaderBand14__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the Text211 and Text212 aggregates and the Text213 pair for
            // GroupHeaderBand14.
            Text211_Sum.Init();
            Text211.TextValue = string.Empty;
            Text212_Sum.Init();
            Text212.TextValue = string.Empty;
            Text213_Sum1.Init();
            Text213.TextValue = string.Empty;
            Text213_Sum2.Init();
            Text213.TextValue = string.Empty;
        }
        
        public void GroupHeaderBand13__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the Text216 and Text217 aggregates and the Text218 pair for
            // GroupHeaderBand13.
            Text216_Sum.Init();
            Text216.TextValue = string.Empty;
            Text217_Sum.Init();
            Text217.TextValue = string.Empty;
            Text218_Sum1.Init();
            Text218.TextValue = string.Empty;
            Text218_Sum2.Init();
            Text218.TextValue = string.Empty;
        }
        
        public void GroupHeaderBand22__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the Text321 and Text322 aggregates and the Text324 pair for
            // GroupHeaderBand22.
            Text321_Sum.Init();
            Text321.TextValue = string.Empty;
            Text322_Sum.Init();
            Text322.TextValue = string.Empty;
            Text324_Sum1.Init();
            Text324.TextValue = string.Empty;
            Text324_Sum2.Init();
            Text324.TextValue = string.Empty;
        }
        
        public void DataBand3__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the Text220 and Text221 aggregates and the Text222 pair when DataBand3
            // begins rendering.
            Text220_Sum.Init();
            Text220.TextValue = string.Empty;
            Text221_Sum.Init();
            Text221.TextValue = string.Empty;
            Text222_Sum1.Init();
            Text222.TextValue = string.Empty;
            Text222_Sum2.Init();
            Text222.TextValue = string.Empty;
        }
        
        public void GroupHeaderBand4__BeginRender(object sender, System.EventArgs e)
        {
            // The two-aggregate cell Text62 is reset first here, then Text61 and Text60. Each call
            // touches only its own aggregate and cell, so the order does not change the result.
            Text62_Sum1.Init();
            Text62.TextValue = string.Empty;
            Text62_Sum2.Init();
            Text62.TextValue = string.Empty;
            Text61_Sum.Init();
            Text61.TextValue = string.Empty;
            Text60_Sum.Init();
            Text60.TextValue = string.Empty;
        }
        
        public void GroupHeaderBand3__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the Text129 and Text130 aggregates and the Text131 pair for
            // GroupHeaderBand3.
            Text129_Sum.Init();
            Text129.TextValue = string.Empty;
            Text130_Sum.Init();
            Text130.TextValue = string.Empty;
            Text131_Sum1.Init();
            Text131.TextValue = string.Empty;
            Text131_Sum2.Init();
            Text131.TextValue = string.Empty;
        }
        
        public void DataBand2__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the Text67 and Text68 aggregates and the Text69 pair when DataBand2 begins
            // rendering.
            Text67_Sum.Init();
            Text67.TextValue = string.Empty;
            Text68_Sum.Init();
            Text68.TextValue = string.Empty;
            Text69_Sum1.Init();
            Text69.TextValue = string.Empty;
            Text69_Sum2.Init();
            Text69.TextValue = string.Empty;
        }
        
        public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the Text53 and Text54 aggregates and the Text55 pair for GroupHeaderBand2.
            Text53_Sum.Init();
            Text53.TextValue = string.Empty;
            Text54_Sum.Init();
            Text54.TextValue = string.Empty;
            Text55_Sum1.Init();
            Text55.TextValue = string.Empty;
            Text55_Sum2.Init();
            Text55.TextValue = string.Empty;
        }
        
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {
            // Restarts the Text31, Text32 and Text33 aggregates and clears their cells as
            // GroupHeaderBand1 begins rendering.
            Text31_Sum.Init();
            Text31.TextValue = string.Empty;
            Text32_Sum.Init();
            Text32.TextValue = string.Empty;
            Text33_Sum1.Init();
            Text33.TextValue = string.Empty;
            Text33_Sum2.Init();
            Text33.TextValue = string.Empty;
        }
        #endregion
    }
}
