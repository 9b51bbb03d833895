// The condition handlers of Reports/ConAnalisisCtaCte.VersionA (another copy of this report's handlers, left out of the build) that this report lacked:
// they hide the per-customer header, the column headers and detail cells by Resumen (0 totals only, 1 detail). Moved here
// from Reports/ConAnalisisCtaCte.VersionA/Report.PorCuentaYPorRutVertical.cs (Por_Cuenta page) and Report.cs (PorRutVertical page); Report.Designer.cs wires them, but for
// HeaderBand3, Text210 and Text255, which in this report are other components (the business-unit page's headings, Fecha cell and
// debe total).
using System;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Components;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// BeforePrint handler for GroupHeaderBand4, the band that holds the bold cells Text57,
        /// Text58 and Text59; sender is that band. With the designer default Resumen = 1 the test
        /// is false and the band prints as designed. With 0 the band is switched off, so a
        /// totals-only run shows no per-group header.
        /// </summary>
        private void GroupHeaderBand4_Conditions(object sender, System.EventArgs e)
        {
            // Only the exact value 0 triggers the change, and any other Resumen leaves the band
            // untouched. The border is cloned before Side is set, so the None side goes on a new
            // object and the Border instance the band held before is not changed.
            if ((this.Resumen == 0)) {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = (StiBorder)((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// HeaderBand2 carries the twelve bold column titles Text84 to Text95, placed at the same x
        /// positions as the detail cells. For example, Text85 at 0.0 sits over Text117, Text86 at
        /// 1.6 over Text119 and Text84 at 3.1 over Text118. Hiding it on the same Resumen 0 test as
        /// those cells keeps titles and columns in step.
        /// </summary>
        private void HeaderBand2_Conditions(object sender, System.EventArgs e)
        {
            // Resumen is declared as Int32, so the comparison is an exact integer match. A
            // totals-only run (0) drops both the group header and this title row.
            if ((this.Resumen == 0)) {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = (StiBorder)((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// HeaderBand3 holds Text116, Text108, Text110 and Text115, at x 10.7, 17.2, 20.1 and 23.0,
        /// over Text128, Text121, Text122 and Text127. It is the reverse of HeaderBand2: with the
        /// default Resumen 1 only HeaderBand2's titles print, and with 0 only this band's do.
        /// </summary>
        private void HeaderBand3_Conditions(object sender, System.EventArgs e)
        {
            // The test is on 1, not 0, so a Resumen of 2 or any other value leaves both
            // HeaderBand2 and HeaderBand3 visible.
            if ((this.Resumen == 1)) {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = (StiBorder)((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// BeforePrint handler for Text117, the first detail cell (x 0.0, width 1.6), which is
        /// formatted as a dd/MM/yyyy date. It fires for each data row the band prints, so Resumen
        /// is read again on every row.
        /// </summary>
        private void Text117_Conditions(object sender, System.EventArgs e)
        {
            // Detail cells Text117 to Text128 all disappear when Resumen is 0. The red text and
            // font applied before that are overridden by Enabled = false.
            if ((this.Resumen == 0)) {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                // With StiConditionPermissions.All, ApplyFont sets name, size and style together,
                // and this 8pt Arial takes the place of the 7pt font the designer gives the cell.
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = (StiBorder)((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// Text118 is the detail cell at x 3.1, width 1.4, under title Text84. It follows the same
        /// Resumen 0 rule, so the column disappears together with its title in HeaderBand2.
        /// </summary>
        private void Text118_Conditions(object sender, System.EventArgs e)
        {
            // The test reads only Resumen and no column of the current row, so every row of a run
            // takes the same branch as long as Resumen is not changed while rendering.
            if ((this.Resumen == 0)) {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = (StiBorder)((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// Text119 is the detail cell at x 1.6, width 1.5, directly under title Text86, and is
        /// hidden on the same test.
        /// </summary>
        private void Text119_Conditions(object sender, System.EventArgs e)
        {
            if ((this.Resumen == 0)) {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = (StiBorder)((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// Text120 is the widest detail cell (x 5.1, width 5.6) and matches title Text88 in
        /// position and width.
        /// </summary>
        private void Text120_Conditions(object sender, System.EventArgs e)
        {
            if ((this.Resumen == 0)) {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = (StiBorder)((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// Uses the short type names brought in by the using directives, but runs the same six
        /// steps as the Text117 handler. Because it tests for 1, the cell stays visible when
        /// Resumen is 0 or any value other than 1.
        /// </summary>
        private void Text210_Conditions(object sender, EventArgs e)
        {
            // When Resumen is 1 (detail mode), this business-unit cell is disabled so it does not
            // print.
            if (this.Resumen == 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Contrasts with Text234_Conditions, which applies the same Resumen 0 test but sets
        /// Enabled to true instead of false.
        /// </summary>
        private void Text233_Conditions(object sender, EventArgs e)
        {
            // With Resumen 0 (totals only) the "Total Rut" label is disabled; it shows only in other modes.
            if (this.Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Text234, Text237 and Text243 share this body: black 8.25pt regular text, transparent
        /// fill, no border and Enabled = true. Setting Enabled explicitly means a cell left
        /// disabled in the designer still prints in a totals-only run.
        /// </summary>
        private void Text234_Conditions(object sender, EventArgs e)
        {
            // When Resumen is 0 (totals only), the net total cell is enabled with regular 8.25pt
            // black text. When Resumen is anything else, the designer styling is left unchanged.
            if (this.Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                // GraphicsUnit.Point makes 8.25F a point size, and the trailing byte argument is
                // the GDI character set passed to the Font constructor.
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0))), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = true;
            }
        }

        /// <summary>
        /// Repeats Text234_Conditions exactly, so any change to the totals styling has to be made
        /// in all three handlers to keep the cells alike.
        /// </summary>
        private void Text237_Conditions(object sender, EventArgs e)
        {
            // When Resumen is not 0 nothing is assigned, and the cell keeps the Enabled state,
            // font and colours the designer gave it.
            if (this.Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0))), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = true;
            }
        }

        /// <summary>
        /// The third of the handlers that enable a cell in totals-only mode; the cell keeps its
        /// designer styling whenever Resumen is not 0.
        /// </summary>
        private void Text243_Conditions(object sender, EventArgs e)
        {
            if (this.Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Black);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                // The size here is 8.25pt, against 8pt in the handlers that disable a cell. Only
                // enabled cells are drawn, so 8.25pt is the only one of these sizes that ever
                // appears.
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0))), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = true;
            }
        }

        /// <summary>
        /// Text245 follows the Text233 pattern: it is disabled only for Resumen 0, so under the
        /// default Resumen 1 it prints with its designer styling.
        /// </summary>
        private void Text245_Conditions(object sender, EventArgs e)
        {
            // With Resumen 0 (totals only) the "Total Cuenta" label is disabled.
            if (this.Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// Shares the Resumen 1 test with HeaderBand3_Conditions and Text210_Conditions, so these
        /// three components are shown or hidden together.
        /// </summary>
        private void Text255_Conditions(object sender, EventArgs e)
        {
            // In detail mode (Resumen 1) the description cell is disabled.
            if (this.Resumen == 1)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        /// <summary>
        /// The last of the Resumen 0 hides. With Text233 and Text245 it makes three labels that are
        /// dropped from a totals-only run while Text234, Text237 and Text243 are forced on.
        /// </summary>
        private void Text257_Conditions(object sender, EventArgs e)
        {
            // With Resumen 0 (totals only) the "Total Informe" label is disabled.
            if (this.Resumen == 0)
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }
    }
}
