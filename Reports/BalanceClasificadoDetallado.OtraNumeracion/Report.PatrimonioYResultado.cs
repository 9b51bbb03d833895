/*
 * Supplies the value, filter and condition handlers for a Stimulsoft report that lists rows from
 * sp_conBalanceClasDetPasivos, totals them per EERR group, per data band and as a combined
 * DataBand2 plus DataBand4 total, and shows rows from sp_conBalanceClasDetResultado. Each printed
 * total is built in two steps: a ..._GetValue handler sets a Sum expression and StoreToPrinted,
 * and the matching ..._GetValue_End method formats the value read from that component's Sum
 * object. Rows and footers are disabled when the amounts they would show are zero, using the
 * GetTotalNN value providers, which Totals.Sum looks up by name. Several amount components are
 * recolored, stripped of borders and disabled whenever the report's acumulado value is not 1.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Controls;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {

        #region Methods

        #region Event Handlers

        #region Text87
        /// <summary>
        /// Fixed label text, the same for every row and group.
        /// </summary>
        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"TOTAL";
        }
        #endregion Text87
        #region Text88
        /// <summary>
        /// Label taken from the current row's descripcionEERR, converted through the report's
        /// ToString helper with the sender component.
        /// </summary>
        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conBalanceClasDetPasivos.descripcionEERR, true);
        }
        #endregion Text88
        #region Text89
        /// <summary>
        /// Sets an expression that sums saldoMes within GroupHeaderBand4 and sets StoreToPrinted.
        /// The number that gets formatted is computed in Text89_GetValue_End from Text89_Sum, not
        /// here.
        /// </summary>
        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{(Sum(GroupHeaderBand4,sp_conBalanceClasDetPasivos.saldoMes))}";
e.StoreToPrinted = true;        }
        /// <summary>
        /// Reads Text89_Sum, converts it with ChangeType and casts it to decimal, passes it through
        /// CheckExcelValue and formats it with Text89's own TextFormat.
        /// </summary>
        public string Text89_GetValue_End(StiComponent sender)
        {
            return Text89.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text89_Sum.GetValue(), typeof(decimal), true)));
        }
        #endregion Text89
        /// <summary>
        /// When acumulado is anything other than 1 (for example 0), Text90 gets red text, a white
        /// background with alpha 0, Arial 8, no border sides, and is disabled. The border is cloned
        /// and assigned back before Side is changed, so the edit is made on that new instance. When
        /// acumulado equals 1 nothing is changed and the designer styling stays.
        /// </summary>
        private void Text90_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                (sender as IStiTextBrush).TextBrush = new StiSolidBrush(Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0))));
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Same two-step total as Text89, but it sums saldoAcumulado within GroupHeaderBand4.
        /// </summary>
        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{(Sum(GroupHeaderBand4,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
e.StoreToPrinted = true;        }
        /// <summary>
        /// Formats Text90_Sum the same way Text89_GetValue_End formats Text89_Sum.
        /// </summary>
        public string Text90_GetValue_End(StiComponent sender)
        {
            return Text90.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text90_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// Same acumulado rule as Text90_Conditions, applied to Text92.
        /// </summary>
        private void Text92_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                (sender as IStiTextBrush).TextBrush = new StiSolidBrush(Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0))));
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Returns the current row's saldoAcumulado. FooterBand4_Conditions refers to it by the
        /// string "GetTotal29", so renaming the method means changing that string too.
        /// </summary>
        public void GetTotal29(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        /// <summary>
        /// Returns the current row's saldoMes. FooterBand4_Conditions refers to it by the string
        /// "GetTotal30".
        /// </summary>
        public void GetTotal30(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }
        /// <summary>
        /// Disables FooterBand4 only when both the saldoAcumulado and the saldoMes totals over
        /// DataBand4 are zero. The sums are net, so saldoAcumulado rows of 100 and -100 total 0. If
        /// saldoMes also nets to 0, the footer is hidden even though its rows are not all zero.
        /// </summary>
        private void FooterBand4_Conditions(object sender, EventArgs e)
        {
            if ((Totals.Sum(DataBand4, this, @"GetTotal29")==0 && Totals.Sum(DataBand4, this, @"GetTotal30")==0))
            {
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }  
        }
        /// <summary>
        /// Returns the current row's saldoAcumulado in the same shape as GetTotal29.
        /// </summary>
        public void GetTotal31(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        /// <summary>
        /// Returns the current row's saldoMes in the same shape as GetTotal30.
        /// </summary>
        public void GetTotal32(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }
        /// <summary>
        /// Fixed label text for the DataBand4 total.
        /// </summary>
        public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"TOTAL PASIVOS LARGO PLAZO";
        }
        /// <summary>
        /// Same acumulado rule as Text90_Conditions, applied to Text95.
        /// </summary>
        private void Text95_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                (sender as IStiTextBrush).TextBrush = new StiSolidBrush(Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0))));
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Sums saldoMes over the whole DataBand4 rather than one group. The printed value comes
        /// from Text96_GetValue_End.
        /// </summary>
        public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{(Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoMes))}";
e.StoreToPrinted = true;        }
        /// <summary>
        /// Formats Text96_Sum after converting it to decimal and passing it through
        /// CheckExcelValue.
        /// </summary>
        public string Text96_GetValue_End(StiComponent sender)
        {
            return Text96.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text96_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// Same acumulado rule as Text90_Conditions, applied to Text97, which shows the DataBand4
        /// saldoAcumulado total.
        /// </summary>
        private void Text97_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                (sender as IStiTextBrush).TextBrush = new StiSolidBrush(Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0))));
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Sums saldoAcumulado over the whole DataBand4. The printed value comes from
        /// Text97_GetValue_End.
        /// </summary>
        public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{(Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
e.StoreToPrinted = true;        }
        /// <summary>
        /// Formats Text97_Sum the same way as the other _GetValue_End methods.
        /// </summary>
        public string Text97_GetValue_End(StiComponent sender)
        {
            return Text97.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text97_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// saldoAcumulado provider that FooterBand5_Conditions sums over DataBand2 by the name
        /// "GetTotal33".
        /// </summary>
        public void GetTotal33(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        /// <summary>
        /// saldoAcumulado provider that FooterBand5_Conditions sums over DataBand4 by the name
        /// "GetTotal34".
        /// </summary>
        public void GetTotal34(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        /// <summary>
        /// saldoMes provider that FooterBand5_Conditions sums over DataBand2 by the name
        /// "GetTotal35".
        /// </summary>
        public void GetTotal35(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        /// <summary>
        /// saldoMes provider that FooterBand5_Conditions sums over DataBand4 by the name
        /// "GetTotal36".
        /// </summary>
        public void GetTotal36(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }
        /// <summary>
        /// Disables FooterBand5 only when the DataBand2 plus DataBand4 totals are zero for both
        /// saldoAcumulado and saldoMes. The bands are added before the comparison, so DataBand2 at
        /// 500 and DataBand4 at -500 count as zero. The footer stays visible as soon as either
        /// combined total is nonzero.
        /// </summary>
        private void FooterBand5_Conditions(object sender, EventArgs e)
        {
            if ((Totals.Sum(DataBand2, this, @"GetTotal33") + Totals.Sum(DataBand4, this, @"GetTotal34"))== 0 && (Totals.Sum(DataBand2, this, @"GetTotal35") + Totals.Sum(DataBand4, this, @"GetTotal36"))== 0)
            {
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }  
        }
        /// <summary>
        /// Returns the current row's saldoAcumulado in the same shape as GetTotal33.
        /// </summary>
        public void GetTotal37(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        /// <summary>
        /// Returns the current row's saldoAcumulado in the same shape as GetTotal34.
        /// </summary>
        public void GetTotal38(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        /// <summary>
        /// Returns the current row's saldoMes in the same shape as GetTotal35.
        /// </summary>
        public void GetTotal39(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }

        /// <summary>
        /// Returns the current row's saldoMes in the same shape as GetTotal36.
        /// </summary>
        public void GetTotal40(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }
        /// <summary>
        /// Fixed label text for the combined DataBand2 plus DataBand4 total.
        /// </summary>
        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"TOTAL PASIVOS";
        }
        /// <summary>
        /// Same acumulado rule as Text90_Conditions, applied to Text100.
        /// </summary>
        private void Text100_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                (sender as IStiTextBrush).TextBrush = new StiSolidBrush(Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0))));
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Expression that adds two separate sums of saldoMes, one over DataBand2 and one over
        /// DataBand4. Text101 therefore uses two Sum objects, read in Text101_GetValue_End.
        /// </summary>
        public void Text101__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{(Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoMes)) + (Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoMes))}";
e.StoreToPrinted = true;        }
        /// <summary>
        /// Converts Text101_Sum1 and Text101_Sum2 to decimal separately and adds them before
        /// CheckExcelValue and formatting. For example, 1200 from DataBand2 and 300 from DataBand4
        /// are formatted as 1500. Each value must convert to decimal or the cast fails.
        /// </summary>
        public string Text101_GetValue_End(StiComponent sender)
        {
            return Text101.TextFormat.Format(CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(Text101_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(Text101_Sum2.GetValue(), typeof(decimal), true))));
        }
        /// <summary>
        /// Same acumulado rule as Text90_Conditions, applied to Text102, the combined
        /// saldoAcumulado total.
        /// </summary>
        private void Text102_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                (sender as IStiTextBrush).TextBrush = new StiSolidBrush(Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0))));
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Same as Text101__GetValue, but for saldoAcumulado, summed over DataBand2 and DataBand4.
        /// </summary>
        public void Text102__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{(Sum(DataBand2,sp_conBalanceClasDetPasivos.saldoAcumulado)) + (Sum(DataBand4,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
e.StoreToPrinted = true;        }
        /// <summary>
        /// Adds Text102_Sum1 and Text102_Sum2 as decimals and formats the result the same way as
        /// Text101_GetValue_End.
        /// </summary>
        public string Text102_GetValue_End(StiComponent sender)
        {
            return Text102.TextFormat.Format(CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(Text102_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(Text102_Sum2.GetValue(), typeof(decimal), true))));
        }
        /// <summary>
        /// Group key for GroupHeaderBand5: the current row's EERR value.
        /// GroupFooterBand5_Conditions and Text109/Text110 total within these groups.
        /// </summary>
        public void GroupHeaderBand5__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.EERR;
        }
        /// <summary>
        /// The zero check runs first: a row whose saldoAcumulado and saldoMes are both 0 is
        /// disabled without looking at descripcion. Otherwise the row is disabled when descripcion,
        /// lowercased, equals ToString(@"") lowercased. Both branches apply the same transparent
        /// brush, borderless clone and Enabled = false.
        /// </summary>
        private void DataBand5_Conditions(object sender, EventArgs e)
        {
            if (sp_conBalanceClasDetPasivos.saldoAcumulado == 0 && sp_conBalanceClasDetPasivos.saldoMes== 0)
            {
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
            else if (sp_conBalanceClasDetPasivos.descripcion.ToString().ToLower() == ToString(@"").ToLower())
            {
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Keeps a DataBand5 row only when EERR, converted to decimal, lies in the inclusive range
        /// 230000 to 239999. For example, 231500 passes and 240000 is dropped. EERR is converted
        /// once for each bound, and both conversions must succeed.
        /// </summary>
        public void DataBand5__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)

        {
            e.Value = (decimal)Stimulsoft.Report.StiReport.ChangeType(sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true) >= 230000 && (decimal)Stimulsoft.Report.StiReport.ChangeType(sp_conBalanceClasDetPasivos.EERR, typeof(decimal), true) <= 239999;
        }
        /// <summary>
        /// Row description text from descripcion, through the ToString helper.
        /// </summary>
        public void Text103__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conBalanceClasDetPasivos.descripcion, true);
        }
        /// <summary>
        /// Formats the row's saldoMes with Text104's TextFormat after CheckExcelValue. No summing
        /// is involved, so this is a single value.
        /// </summary>
        public void Text104__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)

        {
            e.Value = Text104.TextFormat.Format(CheckExcelValue(sender, sp_conBalanceClasDetPasivos.saldoMes));
        }
        /// <summary>
        /// Same acumulado rule as Text90_Conditions, applied to Text105, the per-row
        /// saldoAcumulado.
        /// </summary>
        private void Text105_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                (sender as IStiTextBrush).TextBrush = new StiSolidBrush(Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0))));
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Formats the row's saldoAcumulado with Text105's TextFormat after CheckExcelValue.
        /// </summary>
        public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)

        {
            e.Value = Text105.TextFormat.Format(CheckExcelValue(sender, sp_conBalanceClasDetPasivos.saldoAcumulado));
        }
        /// <summary>
        /// Account text from the row's cuenta field, through the ToString helper.
        /// </summary>
        public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)

        {
            e.Value = ToString(sender, sp_conBalanceClasDetPasivos.cuenta, true);
        }
        /// <summary>
        /// saldoAcumulado provider that GroupFooterBand5_Conditions sums per EERR group by the name
        /// "GetTotal41".
        /// </summary>
        public void GetTotal41(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        /// <summary>
        /// saldoMes provider that GroupFooterBand5_Conditions sums per EERR group by the name
        /// "GetTotal42".
        /// </summary>
        public void GetTotal42(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }
        /// <summary>
        /// Works per EERR group: the footer is disabled when both group totals are 0, checked
        /// first. Otherwise it is disabled when descripcionEERR, lowercased, equals ToString(@"")
        /// lowercased. Net sums apply here too, so a group with saldoMes 40 and -40 and
        /// saldoAcumulado 0 is hidden.
        /// </summary>
        private void GroupFooterBand5_Conditions(object sender, EventArgs e)
        {
            if (Totals.Sum(GroupHeaderBand5, this, @"GetTotal41")==0 && Totals.Sum(GroupHeaderBand5, this, @"GetTotal42")==0)
            {
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
            else if (sp_conBalanceClasDetPasivos.descripcionEERR.ToString().ToLower() == ToString(@"").ToLower())
            {
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }

        /// <summary>
        /// Returns the current row's saldoAcumulado, the same value as GetTotal41.
        /// </summary>
        public void GetTotal43(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoAcumulado;
        }

        /// <summary>
        /// Returns the current row's saldoMes, the same value as GetTotal42.
        /// </summary>
        public void GetTotal44(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)

        {
            e.Value = sp_conBalanceClasDetPasivos.saldoMes;
        }
        /// <summary>
        /// Fixed label text for the EERR group footer.
        /// </summary>
        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"TOTAL";
        }
        /// <summary>
        /// Group footer label from descripcionEERR. It reads the current row's value.
        /// </summary>
        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conBalanceClasDetPasivos.descripcionEERR, true);
        }
        /// <summary>
        /// Sums saldoMes within the current GroupHeaderBand5 group. The printed value comes from
        /// Text109_GetValue_End.
        /// </summary>
        public void Text109__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{(Sum(GroupHeaderBand5,sp_conBalanceClasDetPasivos.saldoMes))}";
e.StoreToPrinted = true;        }
        /// <summary>
        /// Formats Text109_Sum after converting it to decimal and passing it through
        /// CheckExcelValue.
        /// </summary>
        public string Text109_GetValue_End(StiComponent sender)
        {
            return Text109.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text109_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// Same acumulado rule as Text90_Conditions, applied to Text110, the group saldoAcumulado
        /// total.
        /// </summary>
        private void Text110_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                (sender as IStiTextBrush).TextBrush = new StiSolidBrush(Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0))));
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Sums saldoAcumulado within the current GroupHeaderBand5 group. The printed value comes
        /// from Text110_GetValue_End.
        /// </summary>
        public void Text110__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{(Sum(GroupHeaderBand5,sp_conBalanceClasDetPasivos.saldoAcumulado))}";
e.StoreToPrinted = true;        }
        /// <summary>
        /// Formats Text110_Sum the same way as Text109_GetValue_End.
        /// </summary>
        public string Text110_GetValue_End(StiComponent sender)
        {
            return Text110.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text110_Sum.GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// Same acumulado rule as Text90_Conditions, applied to Text112.
        /// </summary>
        private void Text112_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                (sender as IStiTextBrush).TextBrush = new StiSolidBrush(Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0))));
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Applies the zero-row rule of DataBand5_Conditions to sp_conBalanceClasDetResultado. A
        /// row is disabled only when both its saldoAcumulado and saldoMes are 0, and there is no
        /// description check.
        /// </summary>
        private void DataBand6_Conditions(object sender, EventArgs e)
        {
            if (sp_conBalanceClasDetResultado.saldoAcumulado == 0 && sp_conBalanceClasDetResultado.saldoMes== 0)
            {
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        /// <summary>
        /// Fixed label text for the resultado rows.
        /// </summary>
        public void Text120__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"RESULTADO";
        }
        /// <summary>
        /// Formats the resultado row's saldoMes with Text123's TextFormat after CheckExcelValue.
        /// </summary>
        public void Text123__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)

        {
            e.Value = Text123.TextFormat.Format(CheckExcelValue(sender, sp_conBalanceClasDetResultado.saldoMes));
        }
        /// <summary>
        /// Same acumulado rule as Text90_Conditions, applied to Text124 in the resultado section.
        /// </summary>
        private void Text124_Conditions(object sender, EventArgs e)
        {
            if (acumulado != 1)
            {
                (sender as IStiTextBrush).TextBrush = new StiSolidBrush(Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0))));
                (sender as IStiBrush).Brush = new StiSolidBrush(Color.FromArgb(((System.Byte)(0)), ((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255))));
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                (sender as IStiBorder).Border = (StiBorder)(sender as IStiBorder).Border.Clone();
                (sender as IStiBorder).Border.Side = StiBorderSides.None;
                (sender as StiComponent).Enabled = false;
            }
        }
        #endregion

        #endregion Methods

    }

}
