/*
 * Resets and then fills in the running totals of a Stimulsoft report group whose header band shows
 * totals for the group. GroupHeaderBand1__BeginRender calls Init on every total accumulator and
 * blanks the text component that displays it. GroupHeaderBand1__EndRender then binds each of those
 * text components to a *_GetValue_End method through SetText with an StiGetValue delegate, so the
 * text comes from the named method rather than from the band's normal expression.
 * Text137_GetValue_End is one of those methods: it reads twenty-four accumulators and folds them
 * into one formatted decimal. The accumulators must be reset in BeginRender before the methods
 * bound in EndRender read them, or totals from the previous group would leak into this one.
 */
using System;
using System.Data;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Windows.Forms;
using Stimulsoft.Controls;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Builds the text shown by Text137 from the twenty-four Text137_Sum accumulators reset in
        /// GroupHeaderBand1__BeginRender. The accumulators are taken in twelve consecutive pairs,
        /// and each pair adds its even-numbered value and subtracts its odd-numbered one. The total
        /// is passed through CheckExcelValue with the sender and then through Text137's own
        /// TextFormat, so number formatting stays with the component. The (decimal) casts unbox
        /// whatever ChangeType returns, so each converted value must come back as a decimal.
        /// Decimal addition throws OverflowException rather than wrapping if the total leaves the
        /// decimal range.
        /// </summary>
        public string Text137_GetValue_End(StiComponent sender)
        {
            // Worked example: Sum1=100 and Sum2=150 give +50, Sum3=30 and Sum4=10 give -20, and
            // all other sums at zero leave 30 to be checked and formatted. Each pair is grouped in
            // its own parentheses, but because every operation is addition or negation, grouping
            // changes nothing except the order in which the decimal additions happen.
            return Text137.TextFormat.Format(CheckExcelValue(sender,
                -(decimal)ChangeType(Text137_Sum1.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum2.GetValue(), typeof(decimal), true)
                + (-(decimal)ChangeType(Text137_Sum3.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum4.GetValue(), typeof(decimal), true))
                + (-(decimal)ChangeType(Text137_Sum5.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum6.GetValue(), typeof(decimal), true))
                + (-(decimal)ChangeType(Text137_Sum7.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum8.GetValue(), typeof(decimal), true))
                + (-(decimal)ChangeType(Text137_Sum9.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum10.GetValue(), typeof(decimal), true))
                + (-(decimal)ChangeType(Text137_Sum11.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum12.GetValue(), typeof(decimal), true))
                + (-(decimal)ChangeType(Text137_Sum13.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum14.GetValue(), typeof(decimal), true))
                + (-(decimal)ChangeType(Text137_Sum15.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum16.GetValue(), typeof(decimal), true))
                + (-(decimal)ChangeType(Text137_Sum17.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum18.GetValue(), typeof(decimal), true))
                + (-(decimal)ChangeType(Text137_Sum19.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum20.GetValue(), typeof(decimal), true))
                + (-(decimal)ChangeType(Text137_Sum21.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum22.GetValue(), typeof(decimal), true))
                + (-(decimal)ChangeType(Text137_Sum23.GetValue(), typeof(decimal), true) + (decimal)ChangeType(Text137_Sum24.GetValue(), typeof(decimal), true))));
        }

        #region Events

        /// <summary>
        /// Runs at the start of each group header and clears all state that the group's totals
        /// depend on. Each accumulator is reset with Init, and the text component that shows it has
        /// its TextValue set to an empty string so no text from the previous group remains. Text
        /// components that draw on several accumulators are blanked once after each of their
        /// accumulators, so every Init is followed by a blanking of its owning component.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, EventArgs e)
        {
            // Text26 and Text44 through Text66 each use a single accumulator, so each gets exactly
            // one Init and one blanking.
            this.Text26_Sum.Init();
            this.Text26.TextValue = "";
            this.Text44_Sum.Init();
            this.Text44.TextValue = "";
            this.Text45_Sum.Init();
            this.Text45.TextValue = "";
            this.Text46_Sum.Init();
            this.Text46.TextValue = "";
            this.Text47_Sum.Init();
            this.Text47.TextValue = "";
            this.Text48_Sum.Init();
            this.Text48.TextValue = "";
            this.Text49_Sum.Init();
            this.Text49.TextValue = "";
            this.Text50_Sum.Init();
            this.Text50.TextValue = "";
            this.Text51_Sum.Init();
            this.Text51.TextValue = "";
            this.Text52_Sum.Init();
            this.Text52.TextValue = "";
            this.Text53_Sum.Init();
            this.Text53.TextValue = "";
            this.Text54_Sum.Init();
            this.Text54.TextValue = "";
            this.Text55_Sum.Init();
            this.Text55.TextValue = "";
            this.Text56_Sum.Init();
            this.Text56.TextValue = "";
            this.Text57_Sum.Init();
            this.Text57.TextValue = "";
            this.Text58_Sum.Init();
            this.Text58.TextValue = "";
            this.Text59_Sum.Init();
            this.Text59.TextValue = "";
            this.Text60_Sum.Init();
            this.Text60.TextValue = "";
            this.Text61_Sum.Init();
            this.Text61.TextValue = "";
            this.Text62_Sum.Init();
            this.Text62.TextValue = "";
            this.Text63_Sum.Init();
            this.Text63.TextValue = "";
            this.Text64_Sum.Init();
            this.Text64.TextValue = "";
            this.Text65_Sum.Init();
            this.Text65.TextValue = "";
            this.Text66_Sum.Init();
            this.Text66.TextValue = "";
            // Text69 owns twelve accumulators, Sum1 to Sum12; all twelve must be reset here or its
            // Text69_GetValue_End callback would read stale values.
            this.Text69_Sum1.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum2.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum3.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum4.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum5.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum6.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum7.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum8.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum9.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum10.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum11.Init();
            this.Text69.TextValue = "";
            this.Text69_Sum12.Init();
            this.Text69.TextValue = "";
            // Text68 likewise owns twelve accumulators, reset in the same order as Text69's.
            this.Text68_Sum1.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum2.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum3.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum4.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum5.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum6.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum7.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum8.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum9.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum10.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum11.Init();
            this.Text68.TextValue = "";
            this.Text68_Sum12.Init();
            this.Text68.TextValue = "";
            // Text125 through Text136 each own exactly two accumulators, Sum1 and Sum2, reset as a
            // pair before the component is blanked.
            this.Text125_Sum1.Init();
            this.Text125.TextValue = "";
            this.Text125_Sum2.Init();
            this.Text125.TextValue = "";
            this.Text126_Sum1.Init();
            this.Text126.TextValue = "";
            this.Text126_Sum2.Init();
            this.Text126.TextValue = "";
            this.Text127_Sum1.Init();
            this.Text127.TextValue = "";
            this.Text127_Sum2.Init();
            this.Text127.TextValue = "";
            this.Text128_Sum1.Init();
            this.Text128.TextValue = "";
            this.Text128_Sum2.Init();
            this.Text128.TextValue = "";
            this.Text129_Sum1.Init();
            this.Text129.TextValue = "";
            this.Text129_Sum2.Init();
            this.Text129.TextValue = "";
            this.Text130_Sum1.Init();
            this.Text130.TextValue = "";
            this.Text130_Sum2.Init();
            this.Text130.TextValue = "";
            this.Text131_Sum1.Init();
            this.Text131.TextValue = "";
            this.Text131_Sum2.Init();
            this.Text131.TextValue = "";
            this.Text132_Sum1.Init();
            this.Text132.TextValue = "";
            this.Text132_Sum2.Init();
            this.Text132.TextValue = "";
            this.Text133_Sum1.Init();
            this.Text133.TextValue = "";
            this.Text133_Sum2.Init();
            this.Text133.TextValue = "";
            this.Text134_Sum1.Init();
            this.Text134.TextValue = "";
            this.Text134_Sum2.Init();
            this.Text134.TextValue = "";
            this.Text135_Sum1.Init();
            this.Text135.TextValue = "";
            this.Text135_Sum2.Init();
            this.Text135.TextValue = "";
            this.Text136_Sum1.Init();
            this.Text136.TextValue = "";
            this.Text136_Sum2.Init();
            this.Text136.TextValue = "";
            // These are the twenty-four accumulators read by Text137_GetValue_End; a sum added to
            // that method needs a matching Init here so that it starts from zero for each group.
            this.Text137_Sum1.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum2.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum3.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum4.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum5.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum6.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum7.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum8.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum9.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum10.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum11.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum12.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum13.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum14.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum15.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum16.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum17.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum18.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum19.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum20.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum21.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum22.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum23.Init();
            this.Text137.TextValue = "";
            this.Text137_Sum24.Init();
            this.Text137.TextValue = "";
        }

        /// <summary>
        /// Runs at the end of the group header and binds every totals component to its deferred
        /// value method. Each StiGetValue wraps one *_GetValue_End method, and SetText attaches it
        /// to the matching text component. The set of components bound here is the same set cleared
        /// in GroupHeaderBand1__BeginRender, so a totals field added to one method must also be
        /// added to the other.
        /// </summary>
        public void GroupHeaderBand1__EndRender(object sender, EventArgs e)
        {
            // Text26 is bound first and then the rest run from Text137 down to Text44; each
            // binding attaches only its own component's method.
            this.Text26.SetText(new StiGetValue(this.Text26_GetValue_End));
            // Binds Text137 to the pair-wise difference method above, which reads the accumulators
            // when it is invoked rather than at this point.
            this.Text137.SetText(new StiGetValue(this.Text137_GetValue_End));
            this.Text136.SetText(new StiGetValue(this.Text136_GetValue_End));
            this.Text135.SetText(new StiGetValue(this.Text135_GetValue_End));
            this.Text134.SetText(new StiGetValue(this.Text134_GetValue_End));
            this.Text133.SetText(new StiGetValue(this.Text133_GetValue_End));
            this.Text132.SetText(new StiGetValue(this.Text132_GetValue_End));
            this.Text131.SetText(new StiGetValue(this.Text131_GetValue_End));
            this.Text130.SetText(new StiGetValue(this.Text130_GetValue_End));
            this.Text129.SetText(new StiGetValue(this.Text129_GetValue_End));
            this.Text128.SetText(new StiGetValue(this.Text128_GetValue_End));
            this.Text127.SetText(new StiGetValue(this.Text127_GetValue_End));
            this.Text126.SetText(new StiGetValue(this.Text126_GetValue_End));
            this.Text125.SetText(new StiGetValue(this.Text125_GetValue_End));
            // Text68 and Text69 each depend on twelve accumulators that were reset in BeginRender,
            // so their bound methods see only what has been added since that reset.
            this.Text68.SetText(new StiGetValue(this.Text68_GetValue_End));
            this.Text69.SetText(new StiGetValue(this.Text69_GetValue_End));
            this.Text66.SetText(new StiGetValue(this.Text66_GetValue_End));
            this.Text65.SetText(new StiGetValue(this.Text65_GetValue_End));
            this.Text64.SetText(new StiGetValue(this.Text64_GetValue_End));
            this.Text63.SetText(new StiGetValue(this.Text63_GetValue_End));
            this.Text62.SetText(new StiGetValue(this.Text62_GetValue_End));
            this.Text61.SetText(new StiGetValue(this.Text61_GetValue_End));
            this.Text60.SetText(new StiGetValue(this.Text60_GetValue_End));
            this.Text59.SetText(new StiGetValue(this.Text59_GetValue_End));
            this.Text58.SetText(new StiGetValue(this.Text58_GetValue_End));
            this.Text57.SetText(new StiGetValue(this.Text57_GetValue_End));
            this.Text56.SetText(new StiGetValue(this.Text56_GetValue_End));
            this.Text55.SetText(new StiGetValue(this.Text55_GetValue_End));
            this.Text54.SetText(new StiGetValue(this.Text54_GetValue_End));
            this.Text53.SetText(new StiGetValue(this.Text53_GetValue_End));
            this.Text52.SetText(new StiGetValue(this.Text52_GetValue_End));
            this.Text51.SetText(new StiGetValue(this.Text51_GetValue_End));
            this.Text50.SetText(new StiGetValue(this.Text50_GetValue_End));
            this.Text49.SetText(new StiGetValue(this.Text49_GetValue_End));
            this.Text48.SetText(new StiGetValue(this.Text48_GetValue_End));
            this.Text47.SetText(new StiGetValue(this.Text47_GetValue_End));
            this.Text46.SetText(new StiGetValue(this.Text46_GetValue_End));
            this.Text45.SetText(new StiGetValue(this.Text45_GetValue_End));
            // Text44 is the last single-accumulator field bound; with this call every component
            // blanked in BeginRender has a value method again.
            this.Text44.SetText(new StiGetValue(this.Text44_GetValue_End));
        }
        #endregion
    }
}
