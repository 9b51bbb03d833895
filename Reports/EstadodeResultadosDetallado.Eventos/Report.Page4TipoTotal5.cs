/*
 * Holds the event handlers for one page of a Stimulsoft income-statement report, all running
 * against the current row of sp_conEstadoResultadoDetallado. Conditions handlers restyle and
 * disable components: accumulated-balance cells are disabled whenever the shared acumulado field
 * is not 1, and bands are disabled when their totals are zero or their description is empty. Total
 * cells follow a two-step pattern: a __GetValue handler leaves a "#%#{...}" expression and sets
 * StoreToPrinted, and the paired _GetValue_End method later builds the text from the component's
 * ..._Sum aggregates. GetTotalNN callbacks feed saldoMes to Totals.Sum by name, DataBand5 is
 * filtered to codTipoTotal 5, and the BeginRender handlers reset aggregates before each band
 * renders.
 */
using System;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Components;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {

        /// <summary>
        /// Whenever acumulado holds any value other than 1 (for example 0 or 2), this cell gets red
        /// text, a transparent fill, Arial 8 and no borders, and is then disabled, so the
        /// accumulated column shows only when acumulado is 1. Text57, Text129, Text136, Text138,
        /// Text141, Text94 and Text96 use the same rule and must stay consistent with it.
        /// </summary>
        private void Text17_Conditions(object sender, System.EventArgs e)
        {
			if ((acumulado != 1))
			{
				((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), StiConditionPermissions.All);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// The expression adds three running sums of saldoAcumulado. StoreToPrinted keeps the
			// placeholder on the printed page, and Text17_GetValue_End fills in the final value
			// from Text17_Sum1..Sum3 in the same left-to-right order.
			e.Value = "#%#{Sum(GroupHeaderBand11,sp_conEstadoResultadoDetallado.saldoAcumulado) + (Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoAcumulado)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoAcumulado)) }";
			e.StoreToPrinted = true;
        }

        public string Text17_GetValue_End(StiComponent sender)
        {
			// Each aggregate is converted to decimal with ChangeType and the three are added. With
			// sums of 100, 20 and 5 the cell shows 125. The result passes through CheckExcelValue
			// and then Text17's TextFormat. If the expression at the matching __GetValue changes,
			// this arithmetic must change with it.
			return Text17.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text17_Sum1.GetValue(), typeof(decimal), true)))+((decimal)(StiReport.ChangeType(Text17_Sum2.GetValue(), typeof(decimal), true)))+((decimal)(StiReport.ChangeType(Text17_Sum3.GetValue(), typeof(decimal), true)))) );
        }

        public void Text157__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// The cell text is a fixed label with no data binding.
			e.Value = "DATOS DE TIPO TOTAL 5 QUE NO SE VEN EN EL DISEÑADOR (ARREGLAR ACA Y CORTAR)";
        }

        public void GetTotal27(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			// Totals.Sum calls this callback by name ("GetTotal27" in GroupFooterBand3_Conditions)
			// once per row, so the method name and that string must match exactly.
			e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }

        private void GroupFooterBand3_Conditions(object sender, System.EventArgs e)
        {
			// The footer is disabled when saldoMes summed over GroupHeaderBand2 is exactly 0, or
			// when descTipoTotal, lowercased, equals ToString("") lowercased. For example, a group
			// whose rows give 40 and -40 is hidden even though it has rows.
			if (((Stimulsoft.Report.Totals.Sum(GroupHeaderBand2, this, "GetTotal27") == new decimal(0)) 
						|| (sp_conEstadoResultadoDetallado.descTipoTotal.ToString().ToLower() == ToString("").ToLower())))
			{
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void GetTotal28(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }

        public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// ToString(sender, value, true) converts the row's descTipoTotal into the cell's
			// display text.
			e.Value = ToString(sender, sp_conEstadoResultadoDetallado.descTipoTotal, true);
        }

        public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// A single sum of saldoMes over GroupHeaderBand2. Text56_Sum is reset in
			// GroupHeaderBand2__BeginRender, so the total covers only the current group.
			e.Value = "#%#{Sum(GroupHeaderBand2,sp_conEstadoResultadoDetallado.saldoMes)}";
			e.StoreToPrinted = true;
        }

        public string Text56_GetValue_End(StiComponent sender)
        {
			// The one aggregate is converted to decimal, checked with CheckExcelValue and
			// formatted with Text56's TextFormat.
			return Text56.TextFormat.Format(base.CheckExcelValue(sender, (decimal)(StiReport.ChangeType(Text56_Sum.GetValue(), typeof(decimal), true))) );
        }

        private void Text57_Conditions(object sender, System.EventArgs e)
        {
			if ((acumulado != 1))
			{
				((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), StiConditionPermissions.All);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// The accumulated counterpart of Text56. Because it is also subject to
			// Text57_Conditions, the cell is disabled whenever acumulado is not 1.
			e.Value = "#%#{Sum(GroupHeaderBand2,sp_conEstadoResultadoDetallado.saldoAcumulado)}";
			e.StoreToPrinted = true;
        }

        public string Text57_GetValue_End(StiComponent sender)
        {
			return Text57.TextFormat.Format(base.CheckExcelValue(sender, (decimal)(StiReport.ChangeType(Text57_Sum.GetValue(), typeof(decimal), true))) );
        }

        public void GroupHeaderBand8__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			// GroupHeaderBand8 starts a new group each time codTipoTotal changes between
			// consecutive rows.
			e.Value = sp_conEstadoResultadoDetallado.codTipoTotal;
        }

        public void GroupHeaderBand9__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			// GroupHeaderBand9 starts a new group each time cuentaER changes. GroupHeaderBand9 is
			// also the range used by the sums in Text135, Text136, Text140, Text141 and by both
			// footer conditions that follow.
			e.Value = sp_conEstadoResultadoDetallado.cuentaER;
        }

        private void DataBand5_Conditions(object sender, System.EventArgs e)
        {
			// A row is hidden when both balances are exactly 0. Otherwise it is still hidden when
			// descripcion matches ToString("") ignoring case. Both branches have the same effect,
			// so the logic is "hide if both balances are zero OR the description is empty". For
			// example, saldoAcumulado 0 with saldoMes 150 stays visible as long as it has a
			// description.
			if (((sp_conEstadoResultadoDetallado.saldoAcumulado == new decimal(0)) 
						&& (sp_conEstadoResultadoDetallado.saldoMes == new decimal(0))))
			{
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
			else
			{
				if ((sp_conEstadoResultadoDetallado.descripcion.ToString().ToLower() == ToString("").ToLower()))
				{
					((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
					((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
					((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
					((StiComponent)(sender)).Enabled = false;
				}
			}
        }

        public void DataBand5__GetFilter(object sender, Stimulsoft.Report.Events.StiFilterEventArgs e)
        {
			// The row passes the filter only when codTipoTotal, converted to decimal, equals 5. A
			// value of 5 or "5" passes, while 3 is rejected before any condition or total on this
			// band sees the row.
			e.Value = ((decimal)(StiReport.ChangeType(sp_conEstadoResultadoDetallado.codTipoTotal, typeof(decimal), true)) == new decimal(5));
        }

        public void Text127__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			e.Value = ToString(sender, sp_conEstadoResultadoDetallado.descripcion, true);
        }

        public void Text128__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// The row's own saldoMes is formatted directly, with no aggregate involved, so no
			// _GetValue_End step is needed.
			e.Value = Text128.TextFormat.Format(base.CheckExcelValue(sender, sp_conEstadoResultadoDetallado.saldoMes) );
        }

        private void Text129_Conditions(object sender, System.EventArgs e)
        {
			if ((acumulado != 1))
			{
				((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), StiConditionPermissions.All);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void Text129__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// Shows the row's saldoAcumulado. The cell is disabled by Text129_Conditions when
			// acumulado is not 1.
			e.Value = Text129.TextFormat.Format(base.CheckExcelValue(sender, sp_conEstadoResultadoDetallado.saldoAcumulado) );
        }

        public void Text132__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			e.Value = ToString(sender, sp_conEstadoResultadoDetallado.cuenta, true);
        }

        public void GetTotal29(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }

        private void GroupFooterBand8_Conditions(object sender, System.EventArgs e)
        {
			// The footer is disabled when saldoMes summed through GetTotal29 over GroupHeaderBand9
			// is 0, or when descripcionER is empty in the same case-insensitive sense as above.
			if (((Stimulsoft.Report.Totals.Sum(GroupHeaderBand9, this, "GetTotal29") == new decimal(0)) 
						|| (sp_conEstadoResultadoDetallado.descripcionER.ToString().ToLower() == ToString("").ToLower())))
			{
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void GetTotal30(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }

        public void Text133__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			e.Value = "TOTAL";
        }

        public void Text134__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			e.Value = ToString(sender, sp_conEstadoResultadoDetallado.descripcionER, true);
        }

        public void Text135__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// Sums saldoMes over GroupHeaderBand9. Text135_GetValue_End turns Text135_Sum into the
			// printed text.
			e.Value = "#%#{Sum(GroupHeaderBand9,sp_conEstadoResultadoDetallado.saldoMes)}";
			e.StoreToPrinted = true;
        }

        public string Text135_GetValue_End(StiComponent sender)
        {
			// Converts Text135_Sum to decimal, then applies CheckExcelValue and Text135's format.
			return Text135.TextFormat.Format(base.CheckExcelValue(sender, (decimal)(StiReport.ChangeType(Text135_Sum.GetValue(), typeof(decimal), true))) );
        }

        private void Text136_Conditions(object sender, System.EventArgs e)
        {
			if ((acumulado != 1))
			{
				((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), StiConditionPermissions.All);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void Text136__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// The accumulated counterpart of Text135, read back from Text136_Sum in
			// Text136_GetValue_End.
			e.Value = "#%#{Sum(GroupHeaderBand9,sp_conEstadoResultadoDetallado.saldoAcumulado)}";
			e.StoreToPrinted = true;
        }

        public string Text136_GetValue_End(StiComponent sender)
        {
			return Text136.TextFormat.Format(base.CheckExcelValue(sender, (decimal)(StiReport.ChangeType(Text136_Sum.GetValue(), typeof(decimal), true))) );
        }

        private void Text138_Conditions(object sender, System.EventArgs e)
        {
			if ((acumulado != 1))
			{
				((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), StiConditionPermissions.All);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void GetTotal31(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }

        public void GetTotal32(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }

        public void GetTotal33(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }

        private void GroupFooterBand9_Conditions(object sender, System.EventArgs e)
        {
			// The footer is disabled when the GroupHeaderBand9 total minus the combined DataBand3
			// and DataBand4 totals of saldoMes is 0. For example, 500 - (300 + 200) = 0 hides it,
			// while 500 - (300 + 150) = 50 keeps it. An empty descTipoTotal also hides it. The
			// three callback names must match GetTotal31, GetTotal32 and GetTotal33.
			if ((((Stimulsoft.Report.Totals.Sum(GroupHeaderBand9, this, "GetTotal31") - 
						(Stimulsoft.Report.Totals.Sum(DataBand3, this, "GetTotal32") + 
						Stimulsoft.Report.Totals.Sum(DataBand4, this, "GetTotal33"))) == new decimal(0)) 
						|| (sp_conEstadoResultadoDetallado.descTipoTotal.ToString().ToLower() == ToString("").ToLower())))
			{
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void GetTotal34(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }

        public void GetTotal35(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }

        public void GetTotal36(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
			e.Value = sp_conEstadoResultadoDetallado.saldoMes;
        }

        public void Text139__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			e.Value = ToString(sender, sp_conEstadoResultadoDetallado.descTipoTotal, true);
        }

        public void Text140__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// Displays the same difference that GroupFooterBand9_Conditions tests, so a shown
			// footer never prints a zero here. The placeholder is resolved by
			// Text140_GetValue_End.
			e.Value = "#%#{Sum(GroupHeaderBand9,sp_conEstadoResultadoDetallado.saldoMes) - (Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoMes)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoMes)) }";
			e.StoreToPrinted = true;
        }

        public string Text140_GetValue_End(StiComponent sender)
        {
			// Computes Sum1 - (Sum2 + Sum3) in the same order as the expression. With 500, 300 and
			// 150 the cell prints 50, formatted by Text140's TextFormat.
			return Text140.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text140_Sum1.GetValue(), typeof(decimal), true)))-(((decimal)(StiReport.ChangeType(Text140_Sum2.GetValue(), typeof(decimal), true)))+((decimal)(StiReport.ChangeType(Text140_Sum3.GetValue(), typeof(decimal), true))))) );
        }

        private void Text141_Conditions(object sender, System.EventArgs e)
        {
			if ((acumulado != 1))
			{
				((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), StiConditionPermissions.All);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void Text141__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// The saldoAcumulado version of Text140. Note that the footer's visibility test uses
			// saldoMes only, so this value may be nonzero or zero independently of it.
			e.Value = "#%#{Sum(GroupHeaderBand9,sp_conEstadoResultadoDetallado.saldoAcumulado) - (Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoAcumulado)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoAcumulado)) }";
			e.StoreToPrinted = true;
        }

        public string Text141_GetValue_End(StiComponent sender)
        {
			// Same arithmetic as Text140_GetValue_End, applied to the three Text141 aggregates:
			// Sum1 - (Sum2 + Sum3).
			return Text141.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text141_Sum1.GetValue(), typeof(decimal), true)))-(((decimal)(StiReport.ChangeType(Text141_Sum2.GetValue(), typeof(decimal), true)))+((decimal)(StiReport.ChangeType(Text141_Sum3.GetValue(), typeof(decimal), true))))) );
        }

        public void Text92__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// A fixed caption; the amounts printed next to it come from Text93 and Text94.
			e.Value = "RESULTADO ANTES DE IMPUESTO A LA RENTA";
        }

        private void Text94_Conditions(object sender, System.EventArgs e)
        {
			if ((acumulado != 1))
			{
				((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), StiConditionPermissions.All);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// The combined accumulated total of DataBand3 and DataBand4, without the group term
			// used in Text17 and Text141.
			e.Value = "#%#{Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoAcumulado)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoAcumulado)}";
			e.StoreToPrinted = true;
        }

        public string Text94_GetValue_End(StiComponent sender)
        {
			// Adds the two converted aggregates; for example, 300 + 150 prints 450.
			return Text94.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text94_Sum1.GetValue(), typeof(decimal), true)))+((decimal)(StiReport.ChangeType(Text94_Sum2.GetValue(), typeof(decimal), true)))) );
        }

        private void Text96_Conditions(object sender, System.EventArgs e)
        {
			if ((acumulado != 1))
			{
				((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
				((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), StiConditionPermissions.All);
				((IStiBorder)(sender)).Border = (StiBorder)(((IStiBorder)(sender)).Border.Clone());
				((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
        }

        public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
			// The monthly counterpart of Text94, summing saldoMes over DataBand3 and DataBand4.
			e.Value = "#%#{Sum(DataBand3,sp_conEstadoResultadoDetallado.saldoMes)+ Sum(DataBand4,sp_conEstadoResultadoDetallado.saldoMes)}";
			e.StoreToPrinted = true;
        }

        public string Text93_GetValue_End(StiComponent sender)
        {
			// Adds Text93_Sum1 and Text93_Sum2 as decimals before formatting.
			return Text93.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(Text93_Sum1.GetValue(), typeof(decimal), true)))+((decimal)(StiReport.ChangeType(Text93_Sum2.GetValue(), typeof(decimal), true)))) );
        }

        /// <summary>
        /// Init resets each aggregate, and TextValue is cleared, at the start of every
        /// GroupHeaderBand1 render, so totals from the previous group do not carry into the next
        /// one. Removing a reset would make that cell's total cumulative across groups.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {
            Text10_Sum.Init();
			Text10.TextValue = "";
            Text12_Sum.Init();
			Text12.TextValue = "";
        }

        public void DataBand1__BeginRender(object sender, System.EventArgs e)
        {
            // The DataBand1 aggregates are reset each time the band begins rendering, in the same
            // way as the group headers.
            Text13_Sum.Init();
			Text13.TextValue = "";
            Text14_Sum.Init();
			Text14.TextValue = "";
            Text51_Sum.Init();
			Text51.TextValue = "";
            Text52_Sum.Init();
			Text52.TextValue = "";
        }

        public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
        {
            // Text56_Sum and Text57_Sum are reset here, which limits the Text56 and Text57 totals
            // to the current GroupHeaderBand2 group.
            Text46_Sum.Init();
			Text46.TextValue = "";
            Text47_Sum.Init();
			Text47.TextValue = "";
            Text56_Sum.Init();
			Text56.TextValue = "";
            Text57_Sum.Init();
			Text57.TextValue = "";
        }

        public void GroupHeaderBand5__BeginRender(object sender, System.EventArgs e)
        {
            // Same reset pattern for the two totals tied to GroupHeaderBand5.
            Text85_Sum.Init();
			Text85.TextValue = "";
            Text86_Sum.Init();
			Text86.TextValue = "";
        }
    }
}
