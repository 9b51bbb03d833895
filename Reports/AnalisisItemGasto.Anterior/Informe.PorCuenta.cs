/*
 * Supplies the event handlers of a report that lists sp_conAnalisisItem lines grouped by account
 * (cuenta) and then by expense item (codItem), with debit, credit and balance totals per item, per
 * account and overall. Header cells return fixed captions, detail cells format the current row,
 * and group headers supply grouping keys and bookmark captions. Each total runs in three band
 * events: BeginRender resets aggregators and clears the cell, Rendering feeds each row's debe and
 * haber into them, and EndRender attaches a _GetValue_End delegate that formats the finished sum.
 * Page numbering is deferred the same way until the report ends.
 */
using System;
using System.Drawing.Printing;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    /// <summary>
    /// Summary description for Informe.
    /// </summary>
    public partial class Informe : Stimulsoft.Report.StiReport
    {
		#region StiReport Events

		/// <summary>
		/// Prints the report's Time value through CheckExcelValue and the cell's own TextFormat, so
		/// the format configured on Text90 decides how it looks.
		/// </summary>
		public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text90.TextFormat.Format(CheckExcelValue(sender, Time));
		}

		/// <summary>
		/// Emits a placeholder instead of a page number, because the final page count is unknown
		/// while pages are still being built; StoreToPrinted keeps the placeholder on the printed
		/// component so Text91_GetValue_End can fill it in later.
		/// </summary>
		public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{PageNofM}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Only used after InformeWordsToEnd__EndRender binds it with SetText, when PageNofM can
		/// give both the current page and the final page count.
		/// </summary>
		public string Text91_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return ToString(sender, PageNofM, true);
		}

		/// <summary>
		/// Bookmark caption for an account group, joining code and name, e.g. cuenta 4100 with
		/// NombreCuenta "Gastos" gives "4100 - Gastos".
		/// </summary>
		public void GroupHeaderBand2__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			e.Value = ToString(sp_conAnalisisItem.cuenta) + " - " + ToString(sp_conAnalisisItem.NombreCuenta);
		}

		/// <summary>
		/// Grouping key for the account level; consecutive rows with the same cuenta fall into one
		/// group, and the per-account totals Text81 to Text83 are reset and finished around this
		/// band.
		/// </summary>
		public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			e.Value = sp_conAnalisisItem.cuenta;
		}

		/// <summary>
		/// Account heading in the group header, prefixing the account name with "CUENTA: ".
		/// </summary>
		public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text47.TextFormat.Format(CheckExcelValue(sender, "CUENTA: " + sp_conAnalisisItem.NombreCuenta));
		}

		public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"Número";
		}

		public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Fecha\r\n";
		}

		public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"Tipo";
		}

		public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"Debe";
		}

		public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"Glosa";
		}

		public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"Haber";
		}

		public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#\r\n";
		}

		public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"Saldo";
		}

		public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"Item";
		}

		/// <summary>
		/// Bookmark caption for the item group nested inside an account, built like the account
		/// caption but from codItem and Item.
		/// </summary>
		public void GroupHeaderBand4__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			e.Value = ToString(sp_conAnalisisItem.codItem) + " - " + ToString(sp_conAnalisisItem.Item);
		}

		/// <summary>
		/// Grouping key for the item level; its totals Text66 to Text68 are reset in
		/// GroupHeaderBand4__BeginRender and bound in GroupHeaderBand4__EndRender.
		/// </summary>
		public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			e.Value = sp_conAnalisisItem.codItem;
		}

		/// <summary>
		/// Detail cells from here on read the current row of sp_conAnalisisItem; numeric and date
		/// cells go through CheckExcelValue and TextFormat, while text cells go through ToString
		/// with the sender.
		/// </summary>
		public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text57.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem.fecha));
		}

		/// <summary>
		/// Tag identifying the voucher as type, number and date joined by " - ", with an empty
		/// middle segment producing " - - " before the date, which is written as
		/// day.month.four-digit year.
		/// </summary>
		public void Text58__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
            e.Value = ToString(sender, sp_conAnalisisItem.tipo, false) + " - " + ToString(sender, sp_conAnalisisItem.numero, false) + " - - " + ToString(sender, Format("{0:dd.MM.yyyy}", sp_conAnalisisItem.fecha), false);
		}

		public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
            e.Value = ToString(sender, sp_conAnalisisItem.numero, true);
		}

        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisItem.TipoComprobante, true);
        }

        public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisItem.glosa_linea, true);
        }

        public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text61.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem.debe));
        }

        public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text62.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem.haber));
        }

        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisItem.linea, true);
        }

        /// <summary>
        /// Balance of this single line only, not a running balance: debe 250 with haber 100 prints
        /// 150, and a credit-only line of 80 prints -80.
        /// </summary>
        public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text64.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem.debe - sp_conAnalisisItem.haber));
        }

        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisItem.codItem, true);
        }

        public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisItem.Item, true);
        }

        public void Text69__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text69.TextFormat.Format(CheckExcelValue(sender, "Total Item de Gasto"));
        }

		/// <summary>
		/// Item-group debit total: the placeholder expression is stored on the printed cell, and
		/// the real value comes later from Text66_SumD, which GroupHeaderBand4__Rendering fills row
		/// by row.
		/// </summary>
		public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{SumD(GroupHeaderBand4,sp_conAnalisisItem.debe)}";
			e.StoreToPrinted = true;
		}

		public string Text66_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Converts the aggregator result to double before formatting, whereas the other totals
			// here convert to decimal, so any format set on Text66 is applied to a double value.
			return Text66.TextFormat.Format(CheckExcelValue(sender, (double)StiReport.ChangeType(Text66_SumD.GetValue(), typeof(double), true)));
		}
		public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
		}

		public string Text67_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return Text67.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text67_Sum.GetValue(), typeof(decimal), true)));
		}
		/// <summary>
		/// Item-group balance, kept in two aggregators because one running sum cannot hold debit
		/// minus credit.
		/// </summary>
		public void Text68__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(sp_conAnalisisItem.debe)-Sum(sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
		}

		public string Text68_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Subtracts the credit aggregator from the debit one: item lines with debe 100 and 50
			// and haber 30 give 150 - 30 = 120.
			return Text68.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text68_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text68_Sum2.GetValue(), typeof(decimal), true)));
		}
		public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text80.TextFormat.Format(CheckExcelValue(sender, "Total Cuenta"));
		}

		/// <summary>
		/// Account-level debit total; its aggregator is reset in GroupHeaderBand2__BeginRender, so
		/// each account starts again from zero.
		/// </summary>
		public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(GroupHeaderBand2,sp_conAnalisisItem.debe)}";
			e.StoreToPrinted = true;
		}

		public string Text81_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return Text81.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text81_Sum.GetValue(), typeof(decimal), true)));
		}
		public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(GroupHeaderBand2,sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
		}

		public string Text82_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return Text82.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text82_Sum.GetValue(), typeof(decimal), true)));
		}
		/// <summary>
		/// Account balance; although the expression names no band, Text83_Sum1 and Text83_Sum2 are
		/// reset per account, so the printed value covers only the current account's lines.
		/// </summary>
		public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(sp_conAnalisisItem.debe)-Sum(sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
		}

		public string Text83_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return Text83.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text83_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text83_Sum2.GetValue(), typeof(decimal), true)));
		}
		public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text87.TextFormat.Format(CheckExcelValue(sender, "Total General"));
		}

		/// <summary>
		/// Grand totals follow the same pattern, with aggregators reset once in
		/// DataBand1__BeginRender, fed for every row and bound in DataBand1__EndRender.
		/// </summary>
		public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(DataBand1,sp_conAnalisisItem.debe)}";
			e.StoreToPrinted = true;
		}

		public string Text84_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return Text84.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text84_Sum.GetValue(), typeof(decimal), true)));
		}
		public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(DataBand1,sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
		}

		public string Text85_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return Text85.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text85_Sum.GetValue(), typeof(decimal), true)));
		}
		public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(sp_conAnalisisItem.debe)-Sum(sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
		}

		public string Text86_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return Text86.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text86_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text86_Sum2.GetValue(), typeof(decimal), true)));
		}

		/// <summary>
		/// Start of each total's cycle: Init empties an aggregator and clearing TextValue blanks
		/// the cell, so nothing from the previous group shows before the new total is bound. Here
		/// this is done for Text71, Text72 and Text74 of GroupHeaderBand3.
		/// </summary>
		public void GroupHeaderBand3__BeginRender(object sender, EventArgs e)
		{
			Text71_Sum.Init();
			Text71.TextValue = "";
			Text72_Sum.Init();
			Text72.TextValue = "";
			Text74_Sum1.Init();
			Text74.TextValue = "";
			Text74_Sum2.Init();
			Text74.TextValue = "";
		}

		/// <summary>
		/// Same reset for the totals Text31 to Text33 of GroupHeaderBand1.
		/// </summary>
		public void GroupHeaderBand1__BeginRender(object sender, EventArgs e)
		{
			Text31_Sum.Init();
			Text31.TextValue = "";
			Text32_Sum.Init();
			Text32.TextValue = "";
			Text33_Sum1.Init();
			Text33.TextValue = "";
			Text33_Sum2.Init();
			Text33.TextValue = "";
		}

		/// <summary>
		/// Same reset for the totals Text76 to Text78 tied to the Datasp_conAnalisisCtaCte band.
		/// </summary>
		public void Datasp_conAnalisisCtaCte__BeginRender(object sender, EventArgs e)
		{
			Text76_Sum.Init();
			Text76.TextValue = "";
			Text77_Sum.Init();
			Text77.TextValue = "";
			Text78_Sum1.Init();
			Text78.TextValue = "";
			Text78_Sum2.Init();
			Text78.TextValue = "";
		}

		/// <summary>
		/// Resets the item totals at the start of each codItem group; without it the sums would
		/// carry over from the previous item.
		/// </summary>
		public void GroupHeaderBand4__BeginRender(object sender, EventArgs e)
		{
			Text66_SumD.Init();
			Text66.TextValue = "";
			Text67_Sum.Init();
			Text67.TextValue = "";
			Text68_Sum1.Init();
			Text68.TextValue = "";
			Text68_Sum2.Init();
			Text68.TextValue = "";
		}

		/// <summary>
		/// Resets the account totals Text81 to Text83 at the start of each cuenta group.
		/// </summary>
		public void GroupHeaderBand2__BeginRender(object sender, EventArgs e)
		{
			Text81_Sum.Init();
			Text81.TextValue = "";
			Text82_Sum.Init();
			Text82.TextValue = "";
			Text83_Sum1.Init();
			Text83.TextValue = "";
			Text83_Sum2.Init();
			Text83.TextValue = "";
		}

		/// <summary>
		/// Resets the grand totals Text84 to Text86 when the data band starts.
		/// </summary>
		public void DataBand1__BeginRender(object sender, EventArgs e)
		{
			Text84_Sum.Init();
			Text84.TextValue = "";
			Text85_Sum.Init();
			Text85.TextValue = "";
			Text86_Sum1.Init();
			Text86.TextValue = "";
			Text86_Sum2.Init();
			Text86.TextValue = "";
		}

		/// <summary>
		/// End of each total's cycle: SetText binds every cell to its _GetValue_End method, which
		/// reads the aggregators only after all rows of the band have been added, so the balance
		/// sees finished debit and credit sums.
		/// </summary>
		public void GroupHeaderBand3__EndRender(object sender, EventArgs e)
		{
			Text71.SetText(new Stimulsoft.Report.Components.StiGetValue(Text71_GetValue_End));
			Text74.SetText(new Stimulsoft.Report.Components.StiGetValue(Text74_GetValue_End));
			Text72.SetText(new Stimulsoft.Report.Components.StiGetValue(Text72_GetValue_End));
		}

		public void GroupHeaderBand1__EndRender(object sender, EventArgs e)
		{
			Text31.SetText(new Stimulsoft.Report.Components.StiGetValue(Text31_GetValue_End));
			Text33.SetText(new Stimulsoft.Report.Components.StiGetValue(Text33_GetValue_End));
			Text32.SetText(new Stimulsoft.Report.Components.StiGetValue(Text32_GetValue_End));
		}

		public void Datasp_conAnalisisCtaCte__EndRender(object sender, EventArgs e)
		{
			Text76.SetText(new Stimulsoft.Report.Components.StiGetValue(Text76_GetValue_End));
			Text78.SetText(new Stimulsoft.Report.Components.StiGetValue(Text78_GetValue_End));
			Text77.SetText(new Stimulsoft.Report.Components.StiGetValue(Text77_GetValue_End));
		}

		/// <summary>
		/// Binds the item totals when the codItem group finishes, so Text66 to Text68 reflect that
		/// item's lines only.
		/// </summary>
		public void GroupHeaderBand4__EndRender(object sender, EventArgs e)
		{
			Text66.SetText(new Stimulsoft.Report.Components.StiGetValue(Text66_GetValue_End));
			Text68.SetText(new Stimulsoft.Report.Components.StiGetValue(Text68_GetValue_End));
			Text67.SetText(new Stimulsoft.Report.Components.StiGetValue(Text67_GetValue_End));
		}

		public void GroupHeaderBand2__EndRender(object sender, EventArgs e)
		{
			Text81.SetText(new Stimulsoft.Report.Components.StiGetValue(Text81_GetValue_End));
			Text83.SetText(new Stimulsoft.Report.Components.StiGetValue(Text83_GetValue_End));
			Text82.SetText(new Stimulsoft.Report.Components.StiGetValue(Text82_GetValue_End));
		}

		public void DataBand1__EndRender(object sender, EventArgs e)
		{
			Text84.SetText(new Stimulsoft.Report.Components.StiGetValue(Text84_GetValue_End));
			Text86.SetText(new Stimulsoft.Report.Components.StiGetValue(Text86_GetValue_End));
			Text85.SetText(new Stimulsoft.Report.Components.StiGetValue(Text85_GetValue_End));
		}

		/// <summary>
		/// Middle of each total's cycle, run for every row of the band: debe goes into the debit
		/// sum and the balance's first aggregator, haber into the credit sum and the balance's
		/// second, so each balance equals debit total minus credit total.
		/// </summary>
		public void GroupHeaderBand3__Rendering(object sender, EventArgs e)
		{
            Text71_Sum.CalcItem(sp_conAnalisisItem.debe);
            Text72_Sum.CalcItem(sp_conAnalisisItem.haber);
            Text74_Sum1.CalcItem(sp_conAnalisisItem.debe);
            Text74_Sum2.CalcItem(sp_conAnalisisItem.haber);
		}

		public void GroupHeaderBand1__Rendering(object sender, EventArgs e)
		{
            Text31_Sum.CalcItem(sp_conAnalisisItem.debe);
            Text32_Sum.CalcItem(sp_conAnalisisItem.haber);
            Text33_Sum1.CalcItem(sp_conAnalisisItem.debe);
            Text33_Sum2.CalcItem(sp_conAnalisisItem.haber);
		}

		public void Datasp_conAnalisisCtaCte__Rendering(object sender, EventArgs e)
		{
            Text76_Sum.CalcItem(sp_conAnalisisItem.debe);
            Text77_Sum.CalcItem(sp_conAnalisisItem.haber);
            Text78_Sum1.CalcItem(sp_conAnalisisItem.debe);
            Text78_Sum2.CalcItem(sp_conAnalisisItem.haber);
		}

		/// <summary>
		/// Feeds the item-level aggregators; Text66_SumD receives debe like the decimal sums,
		/// though its result is later read as double.
		/// </summary>
		public void GroupHeaderBand4__Rendering(object sender, EventArgs e)
		{
            Text66_SumD.CalcItem(sp_conAnalisisItem.debe);
            Text67_Sum.CalcItem(sp_conAnalisisItem.haber);
            Text68_Sum1.CalcItem(sp_conAnalisisItem.debe);
            Text68_Sum2.CalcItem(sp_conAnalisisItem.haber);
		}

		public void GroupHeaderBand2__Rendering(object sender, EventArgs e)
		{
            Text81_Sum.CalcItem(sp_conAnalisisItem.debe);
            Text82_Sum.CalcItem(sp_conAnalisisItem.haber);
            Text83_Sum1.CalcItem(sp_conAnalisisItem.debe);
            Text83_Sum2.CalcItem(sp_conAnalisisItem.haber);
		}

		/// <summary>
		/// Feeds the grand-total aggregators with every row of DataBand1.
		/// </summary>
		public void DataBand1__Rendering(object sender, EventArgs e)
		{
            Text84_Sum.CalcItem(sp_conAnalisisItem.debe);
            Text85_Sum.CalcItem(sp_conAnalisisItem.haber);
            Text86_Sum1.CalcItem(sp_conAnalisisItem.debe);
            Text86_Sum2.CalcItem(sp_conAnalisisItem.haber);
		}

		/// <summary>
		/// Runs when the whole report has finished rendering, the first point at which the page
		/// count is final, and binds Text91's page placeholder and Text89 to their end-of-report
		/// text.
		/// </summary>
		public void InformeWordsToEnd__EndRender(object sender, EventArgs e)
		{
			Text89.SetText(new Stimulsoft.Report.Components.StiGetValue(Text89_GetValue_End));
			Text91.SetText(new Stimulsoft.Report.Components.StiGetValue(Text91_GetValue_End));
		}
		#endregion StiReport Events
	}
}
