/*
 * Event handlers for a Stimulsoft report that summarizes sp_conEstadoResultadoResumido rows, each
 * carrying a saldoMes and a saldoAcumulado amount. Every running total follows the same three-step
 * cycle per band: BeginRender calls Init on the band's aggregators and blanks the text, Rendering
 * feeds each row's amounts in with CalcItem, and EndRender gives the text component a
 * *_GetValue_End delegate that adds and formats the aggregator values. Some totals are split into
 * numbered slots, one per band, so a single figure such as Text54 can combine rows of DataBand1 to
 * DataBand4. The Conditions handlers disable components when acumulado is not 1, or when amounts
 * or totals are zero. DataBand4 only takes rows whose codTipoTotal is 5.
 */
namespace Reports;

using System;
using System.Drawing;
using Stimulsoft.Controls;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

public partial class Report : Stimulsoft.Report.StiReport
{
    /// <summary>
    /// Final text of Text104, installed by the EndRender handlers of DataBand1, DataBand2 and
    /// DataBand3. It adds the saldoAcumulado slots Text104_Sum1 to Text104_Sum3, one filled by each
    /// of those bands, so rows of all three bands count toward one figure.
    /// </summary>
    public string Text104_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
    {
        // Each slot value is converted to decimal with ChangeType before adding, so the sum uses
        // decimal arithmetic. For example, slots of 1000, 250 and -300 give 950, which passes
        // through CheckExcelValue with the sender and then through Text104's TextFormat.
        return Text104.TextFormat.Format((object) this.CheckExcelValue((object) sender, (object) ((decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text104_Sum1.GetValue(), typeof (decimal), true) + (decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text104_Sum2.GetValue(), typeof (decimal), true) + (decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text104_Sum3.GetValue(), typeof (decimal), true))));
    }

    /// <summary>
    /// Runs when Text106 is rendered. It changes the component only when acumulado is not 1; with
    /// acumulado equal to 1, Text106 keeps its designed appearance.
    /// </summary>
    private void Text106_Conditions(object sender, System.EventArgs e)
    {
        // Any value other than 1 takes this branch, 0 and 2 alike. The block sets red text, a
        // transparent fill and the Arial 8 font, then removes the border and sets Enabled to
        // false; Text47, Text55 and Text56 use the same block.
        if (this.acumulado != 1)
        {
            ((Stimulsoft.Report.Components.IStiTextBrush) sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
            ((Stimulsoft.Report.Components.IStiBrush) sender).Brush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // Before Side is set to None, the border is replaced by a clone, so the change lands
            // on a new object rather than on the one the component held before.
            Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border = (Stimulsoft.Base.Drawing.StiBorder) ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Clone();
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
            ((Stimulsoft.Report.Components.StiComponent) sender).Enabled = false;
        }
    }

    /// <summary>
    /// Group condition for GroupHeaderBand4. Because it returns codTipoTotal, a new group starts
    /// whenever two consecutive rows differ in that code.
    /// </summary>
    public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
    {
        e.Value = (object) this.sp_conEstadoResultadoResumido.codTipoTotal;
    }

    /// <summary>
    /// Disables a DataBand4 row in two separate cases, each with the same transparent fill, no
    /// border and Enabled set to false.
    /// </summary>
    private void DataBand4_Conditions(object sender, System.EventArgs e)
    {
        // Both amounts are compared with 0L, so both must be zero. A row with saldoMes 0 and
        // saldoAcumulado 0 is hidden, but a row with saldoMes 0 and saldoAcumulado 120 still
        // prints unless the description test below matches.
        if (this.sp_conEstadoResultadoResumido.saldoAcumulado == 0L && this.sp_conEstadoResultadoResumido.saldoMes == 0L)
        {
            ((Stimulsoft.Report.Components.IStiBrush) sender).Brush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border = (Stimulsoft.Base.Drawing.StiBorder) ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Clone();
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
            ((Stimulsoft.Report.Components.StiComponent) sender).Enabled = false;
        }
        else if(this.sp_conEstadoResultadoResumido.descripcionER.ToString().ToLower() == this.ToString((object)"").ToLower()
        )
        {
            ((Stimulsoft.Report.Components.IStiBrush) sender).Brush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border = (Stimulsoft.Base.Drawing.StiBorder) ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Clone();
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
            ((Stimulsoft.Report.Components.StiComponent) sender).Enabled = false;
        }
    }

    /// <summary>
    /// Row filter for DataBand4. A row is kept only when its codTipoTotal, converted to decimal,
    /// equals 5; a row with code 4 is dropped and a row with code 5 is kept.
    /// </summary>
    public void DataBand4__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
    {
        // ChangeType converts codTipoTotal to decimal before the comparison with new decimal(5),
        // so the test compares numbers of the same type.
        e.Value = ((decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.sp_conEstadoResultadoResumido.codTipoTotal, typeof (decimal), true) == new decimal(5));
    }

    public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
    {
        // Fixed caption; it does not depend on the current row.
        e.Value = (object) "TOTAL";
    }

    public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
    {
        // The description goes through the report's ToString overload, which takes the sender and
        // a true flag, rather than being assigned directly.
        e.Value = (object) this.ToString(sender, (object) this.sp_conEstadoResultadoResumido.descripcionER, true);
    }

    /// <summary>
    /// Formats the current row's saldoMes. CheckExcelValue receives both the sender and the value,
    /// and Text46's TextFormat turns the result into the displayed string.
    /// </summary>
    public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
    {
        e.Value = Text46.TextFormat.Format((object) this.CheckExcelValue(sender, (object)this.sp_conEstadoResultadoResumido.saldoMes));
    }

    /// <summary>
    /// Same rule as Text106_Conditions. With acumulado not equal to 1, Text47 is restyled and
    /// disabled, so its saldoAcumulado figure does not show.
    /// </summary>
    private void Text47_Conditions(object sender, System.EventArgs e)
    {
        if (this.acumulado != 1)
        {
            ((Stimulsoft.Report.Components.IStiTextBrush) sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
            ((Stimulsoft.Report.Components.IStiBrush) sender).Brush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            // The font is applied through StiConditionHelper with StiConditionPermissions.All, as
            // in the other acumulado checks.
            Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border = (Stimulsoft.Base.Drawing.StiBorder) ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Clone();
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
            ((Stimulsoft.Report.Components.StiComponent) sender).Enabled = false;
        }
    }

    /// <summary>
    /// Same steps as Text46__GetValue, but for the row's saldoAcumulado and Text47's own format.
    /// </summary>
    public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
    {
        e.Value = Text47.TextFormat.Format((object) this.CheckExcelValue(sender, (object)this.sp_conEstadoResultadoResumido.saldoAcumulado));
    }

    /// <summary>
    /// GetTotal19 to GetTotal22 are the value callbacks that FooterBand4_Conditions passes by name
    /// to Totals.Sum, one per data band. Each returns the current row's saldoMes.
    /// </summary>
    public void GetTotal19(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
    {
        e.Value = (object) this.sp_conEstadoResultadoResumido.saldoMes;
    }

    public void GetTotal20(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
    {
        e.Value = (object) this.sp_conEstadoResultadoResumido.saldoMes;
    }

    public void GetTotal21(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
    {
        e.Value = (object) this.sp_conEstadoResultadoResumido.saldoMes;
    }

    public void GetTotal22(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
    {
        e.Value = (object) this.sp_conEstadoResultadoResumido.saldoMes;
    }

    /// <summary>
    /// Disables FooterBand4 when the combined saldoMes total of the four data bands is zero.
    /// </summary>
    private void FooterBand4_Conditions(object sender, System.EventArgs e)
    {
        // Sums DataBand1 to DataBand4 through GetTotal19 to GetTotal22, and only an exact decimal
        // zero hides the footer. For example, 100 + (-40) + (-60) + 0 = 0 hides it, while 100 +
        // (-40) + (-59) + 0 = 1 leaves it shown.
        if (Stimulsoft.Report.Totals.Sum((object) this.DataBand1,(Stimulsoft.Report.StiReport) this, "GetTotal19") + Stimulsoft.Report.Totals.Sum((object) this.DataBand2,(Stimulsoft.Report.StiReport) this, "GetTotal20") + Stimulsoft.Report.Totals.Sum((object) this.DataBand3,(Stimulsoft.Report.StiReport) this, "GetTotal21") + Stimulsoft.Report.Totals.Sum((object) this.DataBand4,(Stimulsoft.Report.StiReport) this, "GetTotal22") == new decimal(0))
        {
            ((Stimulsoft.Report.Components.IStiBrush) sender).Brush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border = (Stimulsoft.Base.Drawing.StiBorder) ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Clone();
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
            ((Stimulsoft.Report.Components.StiComponent) sender).Enabled = false;
        }
    }

    /// <summary>
    /// Same shape as GetTotal19 to GetTotal22: GetTotal23 to GetTotal26 each return the current
    /// row's saldoMes as a per-row value.
    /// </summary>
    public void GetTotal23(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
    {
        e.Value = (object) this.sp_conEstadoResultadoResumido.saldoMes;
    }

    public void GetTotal24(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
    {
        e.Value = (object) this.sp_conEstadoResultadoResumido.saldoMes;
    }

    public void GetTotal25(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
    {
        e.Value = (object) this.sp_conEstadoResultadoResumido.saldoMes;
    }

    public void GetTotal26(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
    {
        e.Value = (object) this.sp_conEstadoResultadoResumido.saldoMes;
    }

    /// <summary>
    /// The value set here is the text of a sum expression over saldoMes for the four bands, with
    /// StoreToPrinted set. The number that finally prints comes from Text54_GetValue_End, which
    /// each data band's EndRender installs.
    /// </summary>
    public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
    {
        e.Value = (object) "#%#{Sum(DataBand1,sp_conEstadoResultadoResumido.saldoMes) + Sum(DataBand2,sp_conEstadoResultadoResumido.saldoMes) + Sum(DataBand3,sp_conEstadoResultadoResumido.saldoMes) + Sum(DataBand4,sp_conEstadoResultadoResumido.saldoMes)}";
        e.StoreToPrinted = true;
    }

    /// <summary>
    /// Adds Text54_Sum1 to Text54_Sum4, each filled with saldoMes in the Rendering handler of
    /// DataBand1 to DataBand4 respectively. For example, slots of 500, 200, -100 and 0 give 600
    /// before CheckExcelValue and formatting.
    /// </summary>
    public string Text54_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
    {
        return Text54.TextFormat.Format((object) this.CheckExcelValue((object) sender, (object) ((decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text54_Sum1.GetValue(), typeof (decimal), true) + (decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text54_Sum2.GetValue(), typeof (decimal), true) + (decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text54_Sum3.GetValue(), typeof (decimal), true) + (decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text54_Sum4.GetValue(), typeof (decimal), true))));
    }

    /// <summary>
    /// Same acumulado rule as Text106_Conditions, applied to Text55, the four-band saldoAcumulado
    /// total.
    /// </summary>
    private void Text55_Conditions(object sender, System.EventArgs e)
    {
        if (this.acumulado != 1)
        {
            ((Stimulsoft.Report.Components.IStiTextBrush) sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
            ((Stimulsoft.Report.Components.IStiBrush) sender).Brush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border = (Stimulsoft.Base.Drawing.StiBorder) ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Clone();
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
            ((Stimulsoft.Report.Components.StiComponent) sender).Enabled = false;
        }
    }

    /// <summary>
    /// Counterpart of Text54__GetValue for saldoAcumulado. It stores the expression text with
    /// StoreToPrinted, and the shown number comes from Text55_GetValue_End.
    /// </summary>
    public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
    {
        e.Value = (object) "#%#{Sum(DataBand1,sp_conEstadoResultadoResumido.saldoAcumulado) + Sum(DataBand2,sp_conEstadoResultadoResumido.saldoAcumulado) + Sum(DataBand3,sp_conEstadoResultadoResumido.saldoAcumulado) + Sum(DataBand4,sp_conEstadoResultadoResumido.saldoAcumulado)}";
        e.StoreToPrinted = true;
    }

    /// <summary>
    /// Adds the saldoAcumulado slots Text55_Sum1 to Text55_Sum4, one per data band, converting each
    /// to decimal before adding, as Text54_GetValue_End does for saldoMes.
    /// </summary>
    public string Text55_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
    {
        return Text55.TextFormat.Format((object) this.CheckExcelValue((object) sender, (object) ((decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text55_Sum1.GetValue(), typeof (decimal), true) + (decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text55_Sum2.GetValue(), typeof (decimal), true) + (decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text55_Sum3.GetValue(), typeof (decimal), true) + (decimal) Stimulsoft.Report.StiReport.ChangeType((object) this.Text55_Sum4.GetValue(), typeof (decimal), true))));
    }

    /// <summary>
    /// Same acumulado rule as Text106_Conditions, applied to Text56.
    /// </summary>
    private void Text56_Conditions(object sender, System.EventArgs e)
    {
        if (this.acumulado != 1)
        {
            ((Stimulsoft.Report.Components.IStiTextBrush) sender).TextBrush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
            ((Stimulsoft.Report.Components.IStiBrush) sender).Brush = (Stimulsoft.Base.Drawing.StiBrush) new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
            Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border = (Stimulsoft.Base.Drawing.StiBorder) ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Clone();
            ((Stimulsoft.Report.Components.IStiBorder) sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
            ((Stimulsoft.Report.Components.StiComponent) sender).Enabled = false;
        }
    }

    public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
    {
        // Shows the row's descTipoTotal through the same ToString overload used for descripcionER.
        e.Value = (object) this.ToString(sender, (object) this.sp_conEstadoResultadoResumido.descTipoTotal, true);
    }

    /// <summary>
    /// Opens the GroupHeaderBand1 cycle. Init resets Text7_Sum and Text15_Sum and the texts are
    /// blanked, so amounts from an earlier group do not carry over; this must run before the
    /// Rendering handler's CalcItem calls.
    /// </summary>
    public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
    {
        this.Text7_Sum.Init();
        this.Text7.TextValue = "";
        this.Text15_Sum.Init();
        this.Text15.TextValue = "";
    }

    /// <summary>
    /// Resets only DataBand1's slot (Sum1) of the shared totals Text103, Text104, Text54 and
    /// Text55, plus Text98 and Text99, which belong to this band alone. Slots owned by other bands
    /// keep their amounts, so the final texts can still add every band.
    /// </summary>
    public void DataBand1__BeginRender(object sender, System.EventArgs e)
    {
        this.Text98_Sum.Init();
        this.Text98.TextValue = "";
        this.Text99_Sum.Init();
        this.Text99.TextValue = "";
        this.Text103_Sum1.Init();
        this.Text103.TextValue = "";
        this.Text104_Sum1.Init();
        this.Text104.TextValue = "";
        this.Text54_Sum1.Init();
        this.Text54.TextValue = "";
        this.Text55_Sum1.Init();
        this.Text55.TextValue = "";
    }

    /// <summary>
    /// Resets the GroupHeaderBand3 totals Text38_Sum and Text39_Sum and blanks their texts before
    /// rows of the group are counted.
    /// </summary>
    public void GroupHeaderBand3__BeginRender(object sender, System.EventArgs e)
    {
        this.Text38_Sum.Init();
        this.Text38.TextValue = "";
        this.Text39_Sum.Init();
        this.Text39.TextValue = "";
    }

    /// <summary>
    /// Resets the GroupHeaderBand2 totals Text28_Sum and Text29_Sum and blanks their texts before
    /// rows of the group are counted.
    /// </summary>
    public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
    {
        this.Text28_Sum.Init();
        this.Text28.TextValue = "";
        this.Text29_Sum.Init();
        this.Text29.TextValue = "";
    }

    /// <summary>
    /// DataBand2 owns Text123_Sum1 and Text124_Sum1, plus the Sum2 slot of Text103, Text104, Text54
    /// and Text55. Text123 and Text124 are shared with DataBand3, which uses their Sum2 slots.
    /// </summary>
    public void DataBand2__BeginRender(object sender, System.EventArgs e)
    {
        this.Text123_Sum1.Init();
        this.Text123.TextValue = "";
        this.Text124_Sum1.Init();
        this.Text124.TextValue = "";
        this.Text103_Sum2.Init();
        this.Text103.TextValue = "";
        this.Text104_Sum2.Init();
        this.Text104.TextValue = "";
        this.Text54_Sum2.Init();
        this.Text54.TextValue = "";
        this.Text55_Sum2.Init();
        this.Text55.TextValue = "";
    }

    /// <summary>
    /// DataBand3 resets Text123_Sum2 and Text124_Sum2, which pair with DataBand2's Sum1 slots, and
    /// the Sum3 slot of the totals that span bands 1 to 3 or 1 to 4.
    /// </summary>
    public void DataBand3__BeginRender(object sender, System.EventArgs e)
    {
        this.Text123_Sum2.Init();
        this.Text123.TextValue = "";
        this.Text124_Sum2.Init();
        this.Text124.TextValue = "";
        this.Text103_Sum3.Init();
        this.Text103.TextValue = "";
        this.Text104_Sum3.Init();
        this.Text104.TextValue = "";
        this.Text54_Sum3.Init();
        this.Text54.TextValue = "";
        this.Text55_Sum3.Init();
        this.Text55.TextValue = "";
    }

    /// <summary>
    /// DataBand4 takes part only in the four-band totals, so just Text54_Sum4 and Text55_Sum4 are
    /// reset.
    /// </summary>
    public void DataBand4__BeginRender(object sender, System.EventArgs e)
    {
        this.Text54_Sum4.Init();
        this.Text54.TextValue = "";
        this.Text55_Sum4.Init();
        this.Text55.TextValue = "";
    }

    public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
    {
        // Gives Text7 and Text15 delegates that build their final text from the aggregators filled
        // during the group.
        this.Text7.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text7_GetValue_End));
        this.Text15.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text15_GetValue_End));
    }

    public void DataBand1__EndRender(object sender, System.EventArgs e)
    {
        // Installs delegates for the shared totals as well as for this band's own Text98 and
        // Text99. The DataBand2, DataBand3 and DataBand4 end handlers install the same delegates
        // again, and the Text54, Text55 and Text104 delegates read all of their slots, so the
        // shown figures include every band's slot.
        this.Text98.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text98_GetValue_End));
        this.Text55.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text55_GetValue_End));
        this.Text54.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text54_GetValue_End));
        this.Text104.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text104_GetValue_End));
        this.Text103.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text103_GetValue_End));
        this.Text99.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text99_GetValue_End));
    }

    public void GroupHeaderBand3__EndRender(object sender, System.EventArgs e)
    {
        // Hands Text38 and Text39 the delegates that produce their final group text.
        this.Text38.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text38_GetValue_End));
        this.Text39.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text39_GetValue_End));
    }

    public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
    {
        // Hands Text28 and Text29 the delegates that produce their final group text.
        this.Text28.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text28_GetValue_End));
        this.Text29.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text29_GetValue_End));
    }

    public void DataBand2__EndRender(object sender, System.EventArgs e)
    {
        // Same delegates as DataBand1__EndRender for the shared totals, plus Text123 and Text124,
        // which DataBand2 and DataBand3 have in common.
        this.Text123.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text123_GetValue_End));
        this.Text55.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text55_GetValue_End));
        this.Text54.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text54_GetValue_End));
        this.Text104.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text104_GetValue_End));
        this.Text103.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text103_GetValue_End));
        this.Text124.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text124_GetValue_End));
    }

    public void DataBand3__EndRender(object sender, System.EventArgs e)
    {
        // Installs the same set of delegates as DataBand2__EndRender, so the texts of the totals
        // shared by bands 2 and 3 are set again after DataBand3 finishes.
        this.Text123.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text123_GetValue_End));
        this.Text55.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text55_GetValue_End));
        this.Text54.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text54_GetValue_End));
        this.Text104.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text104_GetValue_End));
        this.Text103.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text103_GetValue_End));
        this.Text124.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text124_GetValue_End));
    }

    public void DataBand4__EndRender(object sender, System.EventArgs e)
    {
        // Only the four-band totals Text54 and Text55 are touched here.
        this.Text54.SetText( new Stimulsoft.Report.Components.StiGetValue(this.Text54_GetValue_End));
        this.Text55.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text55_GetValue_End));
    }

    public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
    {
        // Runs once for each row between BeginRender and EndRender, adding saldoMes to Text7_Sum
        // and saldoAcumulado to Text15_Sum.
        this.Text7_Sum.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text15_Sum.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
    }

    public void DataBand1__Rendering(object sender, System.EventArgs e)
    {
        // Each row is counted once in every total this band takes part in. For example, a row with
        // saldoMes 200 adds 200 to Text98_Sum, Text103_Sum1 and Text54_Sum1.
        this.Text98_Sum.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text99_Sum.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
        this.Text103_Sum1.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text104_Sum1.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
        this.Text54_Sum1.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text55_Sum1.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
    }

    public void GroupHeaderBand3__Rendering(object sender, System.EventArgs e)
    {
        // Adds the row's saldoMes to Text38_Sum and its saldoAcumulado to Text39_Sum.
        this.Text38_Sum.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text39_Sum.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
    }

    public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
    {
        // Adds the row's saldoMes to Text28_Sum and its saldoAcumulado to Text29_Sum.
        this.Text28_Sum.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text29_Sum.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
    }

    public void DataBand2__Rendering(object sender, System.EventArgs e)
    {
        // Feeds DataBand2's slots. The Sum1 slots of Text123 and Text124 and the Sum2 slots of the
        // wider totals each receive this row's saldoMes or saldoAcumulado.
        this.Text123_Sum1.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text124_Sum1.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
        this.Text103_Sum2.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text104_Sum2.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
        this.Text54_Sum2.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text55_Sum2.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
    }

    public void DataBand3__Rendering(object sender, System.EventArgs e)
    {
        // Feeds DataBand3's slots: Sum2 of Text123 and Text124, and Sum3 of Text103, Text104,
        // Text54 and Text55.
        this.Text123_Sum2.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text124_Sum2.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
        this.Text103_Sum3.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text104_Sum3.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
        this.Text54_Sum3.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text55_Sum3.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
    }

    public void DataBand4__Rendering(object sender, System.EventArgs e)
    {
        // DataBand4 rows add only to Text54_Sum4 and Text55_Sum4.
        this.Text54_Sum4.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoMes);
        this.Text55_Sum4.CalcItem((object) this.sp_conEstadoResultadoResumido.saldoAcumulado);
    }

    public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
    {
        // When ReportWordsToEnd finishes rendering, Text1 receives the Text1_GetValue_End delegate
        // as its text source.
        this.Text1.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text1_GetValue_End));
    }
}
