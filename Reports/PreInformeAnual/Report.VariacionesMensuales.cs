/*
 * Sets formatting and cell text for a Stimulsoft report through event handlers on a partial
 * StiReport subclass. Every handler reads the current values of preCargaValores. Most Conditions
 * handlers come in pairs on the same *pres field. One handler disables a cell showing the constant
 * "0" when that field is non-zero. The other disables a cell showing (pres − real) / pres × 100
 * when that field is zero, so for a pair such as Text71 and Text97 on enepres exactly one of the
 * two is switched off. Text22 works differently: its GetValue builds a label from nom_item, and
 * its two condition handlers restyle the cell and blank that text when item converts to decimal 0.
 */
using Stimulsoft.Base;
using Stimulsoft.Base.Localization;
using Stimulsoft.Report;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Components.TextFormats;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Export;
using Stimulsoft.Report.Events;
namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {

        #region Conditions

                #region Conditions.Text22
                /// <summary>
                /// Condition handler for Text22. It fires its branch when item equals decimal 0. It
                /// is the only Conditions handler in this class that sets Enabled to true rather
                /// than false, so a zero item keeps the Text22 cell switched on with the restyled
                /// look instead of hiding it.
                /// </summary>
                private void Text22_Conditions(object sender, System.EventArgs e)
                {
                // StiReport.ChangeType converts item to decimal before the cast, so the zero test
                // is done on a decimal rather than on whatever type item holds.
                // Text22_ConditionsTextValue repeats this exact test, and the two must stay
                // identical so the restyled cell and its blanked text always go together.
                if ((decimal)Stimulsoft.Report.StiReport.ChangeType(preCargaValores.item, typeof(decimal), true) == 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Every Conditions handler in this class applies the same style: black text,
                    // transparent fill, a new Arial 8 Regular font passed to ApplyFont with
                    // StiConditionPermissions.All, and no border sides. The border is cloned
                    // first, so the Side change is made on a fresh StiBorder rather than on the
                    // instance the component held before.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = true;
                }
                }
                #endregion Conditions.Text22
                #region Conditions.Text22ConditionsTextValue
                /// <summary>
                /// Text-value step of Text22's condition. When item is decimal 0, it overwrites the
                /// component's TextValue with ToString(sender, "", true), which replaces the "Item
                /// Gasto: " label built in Text22__GetValue. When item is non-zero, the component's
                /// text is left untouched.
                /// </summary>
                private void Text22_ConditionsTextValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
                {
                    string text = (string)e.Value;
                    string tag = ((Stimulsoft.Report.Components.StiComponent)sender).TagValue;
                    string toolTip = ((Stimulsoft.Report.Components.StiComponent)sender).ToolTipValue;
                    string hyperlink = ((Stimulsoft.Report.Components.StiComponent)sender).HyperlinkValue;
                    // The double cast below, first to StiText and then to StiSimpleText, requires
                    // sender to be a text component. Any other sender throws InvalidCastException
                    // at that cast, but only when item is 0, since the branch is skipped
                    // otherwise.
                    if ((decimal)Stimulsoft.Report.StiReport.ChangeType(preCargaValores.item, typeof(decimal), true) == 0)
                    {
                        ((Stimulsoft.Report.Components.StiSimpleText)(Stimulsoft.Report.Components.StiText)sender).TextValue = ToString(sender, "", true);
                    }
                }
                #endregion Conditions.Text22ConditionsTextValue

        #region Conditions.Text92
                /// <summary>
                /// Condition for Text92, whose text is always the constant "0". When febpres is
                /// non-zero the cell is restyled and disabled. When febpres is 0 nothing is
                /// changed, and the cell keeps whatever enabled state and styling it had before
                /// this handler ran.
                /// </summary>
                private void Text92_Conditions(object sender, System.EventArgs e)
                {
                // febpres is compared with the literal 0 directly, without the ChangeType
                // conversion that the item test in Text22_Conditions uses.
                if (preCargaValores.febpres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // The style is applied even though the next steps disable the component.
                    // Enabled = false is always the last assignment, after font, fill and border.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text92

        #region Conditions.Text93
                /// <summary>
                /// Condition for Text93, the constant "0" cell tied to marpres. It disables the
                /// cell as soon as marpres holds any non-zero value, negative values included,
                /// since the test is != rather than &gt;.
                /// </summary>
                private void Text93_Conditions(object sender, System.EventArgs e)
                {
                // A marpres of 0 skips the whole block, leaving Text93 enabled if it was enabled
                // before, so its formatted "0" stays visible.
                if (preCargaValores.marpres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // The font, brush and border lines are identical across all twenty Conditions
                    // handlers. A style change meant for every cell has to be repeated in each
                    // one.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text93

        #region Conditions.Text94
                /// <summary>
                /// Condition for Text94, tied to abrpres. A non-zero abrpres disables the cell
                /// after restyling it; a zero abrpres leaves it alone.
                /// </summary>
                private void Text94_Conditions(object sender, System.EventArgs e)
                {
                // The same != 0 rule as the febpres, marpres and maypres handlers. Only the field
                // read differs among these constant-cell handlers.
                if (preCargaValores.abrpres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Arial 8 Regular is rebuilt as a new Font each time this branch runs, one per
                    // evaluated row.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text94

        #region Conditions.Text95
                /// <summary>
                /// Condition for Text95, tied to maypres. It disables the constant-zero cell
                /// whenever maypres is non-zero, following the same shape as the other
                /// constant-cell handlers.
                /// </summary>
                private void Text95_Conditions(object sender, System.EventArgs e)
                {
                // Negative maypres values also count as non-zero here and disable the cell.
                if (preCargaValores.maypres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // The styling below is set before Enabled is changed, so a later condition
                    // re-enabling the cell would show it in this style.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text95

        #region Conditions.Text99
                /// <summary>
                /// Disables Text99 whenever junpres is non-zero, as Text100_Conditions does with
                /// julpres.
                /// </summary>
                private void Text99_Conditions(object sender, System.EventArgs e)
                {
                // Apart from reading junpres, this handler's steps match Text100_Conditions line
                // for line.
                if (preCargaValores.junpres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // The same style as every other Conditions handler here, applied just before
                    // the cell is disabled.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text99

        #region Conditions.Text100
                /// <summary>
                /// Condition for Text100, the constant "0" cell tied to julpres. Text85_Conditions
                /// tests julpres == 0 for the percentage cell, the exact negation of the test here.
                /// For any julpres, exactly one of Text100 and Text85 is disabled by these
                /// handlers.
                /// </summary>
                private void Text100_Conditions(object sender, System.EventArgs e)
                {
                // Keep this comparison the inverse of the one in Text85_Conditions. Changing only
                // one of them lets both cells be disabled, or neither.
                if (preCargaValores.julpres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Identical styling to the paired Text85_Conditions branch, so whichever cell
                    // survives looks the same as the one that was switched off.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text100

        #region Conditions.Text101
                /// <summary>
                /// Condition for Text101, tied to agopres and paired with Text86_Conditions, which
                /// disables the percentage cell when agopres is 0. A non-zero agopres disables
                /// Text101 here.
                /// </summary>
                private void Text101_Conditions(object sender, System.EventArgs e)
                {
                // With agopres 0, this block is skipped and Text86_Conditions disables the
                // percentage cell instead, so the "0" from Text101 is the one left standing.
                if (preCargaValores.agopres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same restyle as the rest: black text on a transparent fill, Arial 8 Regular,
                    // border sides cleared on a cloned border.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text101

        #region Conditions.Text102
                /// <summary>
                /// Condition for Text102, tied to seppres and paired with Text87_Conditions on the
                /// same field. A non-zero seppres disables this constant cell.
                /// </summary>
                private void Text102_Conditions(object sender, System.EventArgs e)
                {
                // seppres non-zero means Text87__GetValue has a usable divisor, and Text87 stays
                // while Text102 is disabled here.
                if (preCargaValores.seppres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Styling identical to Text87_Conditions, its paired handler.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text102

        #region Conditions.Text103
                /// <summary>
                /// Condition for Text103, tied to octpres and paired with Text88_Conditions. It
                /// disables the constant "0" cell when octpres is non-zero.
                /// </summary>
                private void Text103_Conditions(object sender, System.EventArgs e)
                {
                // octpres is the same field Text88__GetValue divides by. This test and the one in
                // Text88_Conditions together split every octpres value between the two cells.
                if (preCargaValores.octpres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same font, fill and border steps as every other Conditions handler.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text103

        #region Conditions.Text104
                /// <summary>
                /// Condition for Text104, tied to novpres and paired with Text89_Conditions. A
                /// non-zero novpres disables this cell.
                /// </summary>
                private void Text104_Conditions(object sender, System.EventArgs e)
                {
                // novpres 0 skips the block here and triggers Text89_Conditions instead.
                if (preCargaValores.novpres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same style block; changing it here alone would make Text104 differ from its
                    // paired cell Text89.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text104

        #region Conditions.Text105
                /// <summary>
                /// Condition for Text105, tied to dicpres and paired with Text90_Conditions. It
                /// disables the constant-zero cell when dicpres is non-zero.
                /// </summary>
                private void Text105_Conditions(object sender, System.EventArgs e)
                {
                // The inverse of the dicpres == 0 test in Text90_Conditions.
                if (preCargaValores.dicpres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same restyle as the rest of the Conditions handlers.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text105

        #region Conditions.Text71
                /// <summary>
                /// Condition for Text71, the constant "0" cell tied to enepres and paired with
                /// Text97_Conditions. A non-zero enepres disables this cell, leaving the percentage
                /// cell Text97 as the one these handlers do not disable.
                /// </summary>
                private void Text71_Conditions(object sender, System.EventArgs e)
                {
                // enepres is also the divisor in Text97__GetValue.
                if (preCargaValores.enepres != 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same styling as its paired Text97_Conditions branch.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text71

        #region Conditions.Text97
                /// <summary>
                /// Condition for Text97, the enepres percentage cell. It disables that cell when
                /// enepres is 0, the value Text97__GetValue divides by. Its test is the exact
                /// opposite of Text71_Conditions.
                /// </summary>
                private void Text97_Conditions(object sender, System.EventArgs e)
                {
                // == 0 here against != 0 in Text71_Conditions. Both handlers must read the same
                // field for the pairing to hold.
                if (preCargaValores.enepres == 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // The style applied to a disabled percentage cell is the same as the one
                    // applied to a disabled constant cell.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text97

        #region Conditions.Text90
                /// <summary>
                /// Condition for Text90, the dicpres percentage cell. It disables the cell when
                /// dicpres is 0, the divisor in Text90__GetValue, and is paired with
                /// Text105_Conditions.
                /// </summary>
                private void Text90_Conditions(object sender, System.EventArgs e)
                {
                // The exact negation of the dicpres test in Text105_Conditions.
                if (preCargaValores.dicpres == 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same style steps as the other percentage-cell handlers.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text90

        #region Conditions.Text89
                /// <summary>
                /// Condition for Text89, the novpres percentage cell, paired with
                /// Text104_Conditions. A zero novpres disables it.
                /// </summary>
                private void Text89_Conditions(object sender, System.EventArgs e)
                {
                // novpres is the divisor in Text89__GetValue; this handler switches the cell off
                // for exactly that value.
                if (preCargaValores.novpres == 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same restyle as every Conditions handler in this class.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text89

        #region Conditions.Text88
                /// <summary>
                /// Condition for Text88, the octpres percentage cell, paired with
                /// Text103_Conditions. It disables the cell when octpres is 0.
                /// </summary>
                private void Text88_Conditions(object sender, System.EventArgs e)
                {
                // octpres 0 here corresponds to octpres != 0 being false in Text103_Conditions, so
                // that constant cell is the one not disabled.
                if (preCargaValores.octpres == 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same font, fill and border reset as the others.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text88

        #region Conditions.Text87
                /// <summary>
                /// Condition for Text87, the seppres percentage cell, paired with
                /// Text102_Conditions. A zero seppres disables it.
                /// </summary>
                private void Text87_Conditions(object sender, System.EventArgs e)
                {
                // seppres is the divisor in Text87__GetValue.
                if (preCargaValores.seppres == 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same restyle as the rest.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text87

        #region Conditions.Text86
                /// <summary>
                /// Condition for Text86, the agopres percentage cell, paired with
                /// Text101_Conditions. It disables the cell when agopres is 0.
                /// </summary>
                private void Text86_Conditions(object sender, System.EventArgs e)
                {
                // agopres is the divisor in Text86__GetValue; the test here is the inverse of
                // Text101_Conditions.
                if (preCargaValores.agopres == 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same styling block as every other handler.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text86

        #region Conditions.Text85
                /// <summary>
                /// Condition for Text85, the julpres percentage cell, paired with
                /// Text100_Conditions. A zero julpres disables it.
                /// </summary>
                private void Text85_Conditions(object sender, System.EventArgs e)
                {
                // julpres is the divisor in Text85__GetValue; this test is the inverse of the one
                // in Text100_Conditions.
                if (preCargaValores.julpres == 0)
                {
                    ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                    ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                    // Same restyle as every Conditions handler here, applied last in this file.
                    Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Regular))), Stimulsoft.Report.Components.StiConditionPermissions.All);
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                    ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                    ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
                }
                }
                #endregion Conditions.Text85

        #endregion Conditions

        #region Get Value Events

                #region GetValue.Text22
                /// <summary>
                /// Text for Text22: the literal label "Item Gasto: " followed by nom_item passed
                /// through the report's ToString(sender, value, true) overload.
                /// Text22_ConditionsTextValue later sets the component's text to ToString(sender,
                /// "", true) when item is decimal 0.
                /// </summary>
                public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = "Item Gasto: " + ToString(sender, preCargaValores.nom_item, true);
                }
                #endregion GetValue.Text22

                #region GetValue.Text92
                /// <summary>
                /// Text92's text is always the string "0". It goes through CheckExcelValue and then
                /// Text92's own TextFormat, so that component's format settings decide how the zero
                /// is rendered.
                /// </summary>
                public void Text92__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text92.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text92

                #region GetValue.Text93
                /// <summary>
                /// Constant "0" for Text93, formatted by Text93.TextFormat. Text93_Conditions
                /// disables the cell whenever marpres is non-zero.
                /// </summary>
                public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text93.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text93

                #region GetValue.Text94
                /// <summary>
                /// Constant "0" for Text94, formatted with Text94's TextFormat. Nothing in it
                /// depends on abrpres; only Text94_Conditions reads that field.
                /// </summary>
                public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text94.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text94

                #region GetValue.Text95
                /// <summary>
                /// Constant "0" for Text95, formatted by Text95.TextFormat.
                /// </summary>
                public void Text95__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text95.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text95

                #region GetValue.Text99
                public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    // Constant "0" in Text99's format; it is shown only while Text99_Conditions
                    // leaves the cell enabled.
                    e.Value = Text99.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text99

                #region GetValue.Text100
                /// <summary>
                /// Constant "0" for Text100, the cell Text100_Conditions disables when julpres is
                /// non-zero. Its percentage partner Text85 is filled by Text85__GetValue.
                /// </summary>
                public void Text100__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text100.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text100

                #region GetValue.Text101
                /// <summary>
                /// Constant "0" for Text101, formatted by Text101.TextFormat, the partner of
                /// percentage cell Text86.
                /// </summary>
                public void Text101__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text101.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text101

                #region GetValue.Text102
                /// <summary>
                /// Constant "0" for Text102, the partner of percentage cell Text87.
                /// </summary>
                public void Text102__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text102.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text102

                #region GetValue.Text103
                /// <summary>
                /// Constant "0" for Text103, the partner of percentage cell Text88.
                /// </summary>
                public void Text103__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text103.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text103

                #region GetValue.Text104
                /// <summary>
                /// Constant "0" for Text104, the partner of percentage cell Text89.
                /// </summary>
                public void Text104__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text104.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text104

                #region GetValue.Text105
                /// <summary>
                /// Constant "0" for Text105, the partner of percentage cell Text90.
                /// </summary>
                public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text105.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text105

                #region GetValue.Text71
                /// <summary>
                /// Constant "0" for Text71, the partner of percentage cell Text97.
                /// </summary>
                public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text71.TextFormat.Format(CheckExcelValue(sender, "0"));
                }
                #endregion GetValue.Text71

                #region GetValue.Text97
                /// <summary>
                /// Text97 shows the enepres/enereal deviation as a percentage of enepres: the
                /// difference is divided by enepres and then multiplied by 100. The result passes
                /// through CheckExcelValue and Text97.TextFormat. Text97_Conditions disables the
                /// cell exactly when enepres, the divisor, is 0.
                /// </summary>
                public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    // The division happens before the multiplication, so the numeric types of the
                    // fields decide the arithmetic. With decimal values, enepres 200 and enereal
                    // 150 give 50 / 200 = 0.25, then 25. With enereal 250 instead, the result is
                    // −50 / 200 = −0.25, then −25.
                    e.Value = Text97.TextFormat.Format(CheckExcelValue(sender, ((preCargaValores.enepres - preCargaValores.enereal) / preCargaValores.enepres) * 100));
                }
                #endregion GetValue.Text97

                #region GetValue.Text90
                /// <summary>
                /// The same deviation formula on dicpres and dicreal. For decimal dicpres 400 and
                /// dicreal 300: 100 / 400 = 0.25, shown as 25 through Text90.TextFormat.
                /// Text90_Conditions disables the cell when dicpres is 0.
                /// </summary>
                public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text90.TextFormat.Format(CheckExcelValue(sender, ((preCargaValores.dicpres - preCargaValores.dicreal) / preCargaValores.dicpres) * 100));
                }
                #endregion GetValue.Text90

                #region GetValue.Text89
                /// <summary>
                /// novpres and novreal in the same formula. A real above pres gives a negative
                /// result: decimal novpres 80 and novreal 100 give −20 / 80 = −0.25, then −25.
                /// </summary>
                public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text89.TextFormat.Format(CheckExcelValue(sender, ((preCargaValores.novpres - preCargaValores.novreal) / preCargaValores.novpres) * 100));
                }
                #endregion GetValue.Text89

                #region GetValue.Text88
                /// <summary>
                /// octpres and octreal in the same formula. An octreal of 0 always gives 100, for
                /// example (1000 − 0) / 1000 × 100 with decimal values.
                /// </summary>
                public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text88.TextFormat.Format(CheckExcelValue(sender, ((preCargaValores.octpres - preCargaValores.octreal) / preCargaValores.octpres) * 100));
                }
                #endregion GetValue.Text88

                #region GetValue.Text87
                /// <summary>
                /// seppres and sepreal in the same formula. Equal values give 0, for example (50 −
                /// 50) / 50 × 100.
                /// </summary>
                public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text87.TextFormat.Format(CheckExcelValue(sender, ((preCargaValores.seppres - preCargaValores.sepreal) / preCargaValores.seppres) * 100));
                }
                #endregion GetValue.Text87

                #region GetValue.Text86
                /// <summary>
                /// agopres and agoreal in the same formula. For decimal agopres 120 and agoreal 30:
                /// 90 / 120 = 0.75, shown as 75.
                /// </summary>
                public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text86.TextFormat.Format(CheckExcelValue(sender, ((preCargaValores.agopres - preCargaValores.agoreal) / preCargaValores.agopres) * 100));
                }
                #endregion GetValue.Text86

                #region GetValue.Text85
                /// <summary>
                /// julpres and julreal in the same formula. For decimal julpres 500 and julreal
                /// 525: −25 / 500 = −0.05, shown as −5. Text85_Conditions disables the cell when
                /// julpres is 0.
                /// </summary>
                public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
                {
                    e.Value = Text85.TextFormat.Format(CheckExcelValue(sender, ((preCargaValores.julpres - preCargaValores.julreal) / preCargaValores.julpres) * 100));
                }
                #endregion GetValue.Text85

        #endregion Get Value Events
    }
}
