/*
 * Supplies the runtime values for an expense-item analysis report that has three alternative
 * layouts, chosen by the Condicion variable: 3 prints rows from sp_conAnalisisItem_Cuenta, 4
 * prints rows from sp_conAnalisisItem_Item, and 2 groups sp_conAnalisisItem rows by item code and
 * by account, with detail lines. Each layout has a Conditions handler that blanks and disables its
 * component unless Condicion matches, so at most one layout prints. Each header shows the
 * FECINI/FECFIN, CTAINI/CTAFIN and ITEMINI/ITEMFIN ranges, sp_Registro_Sel.nombre_fantasia, the
 * date, the time and the page count. Totals are computed in two steps: a _GetValue handler stores
 * a #%# placeholder on the printed component, and the paired _GetValue_End method later formats
 * the values read from the matching _Sum fields.
 */
using System;
using Stimulsoft.Base;
using Stimulsoft.Base.Localization;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using System.Data;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Drawing2D;
using Stimulsoft.Report.Dictionary;
using System.Data.SqlClient;
using Stimulsoft.Base.Design;
using System.Drawing.Printing;
namespace Reports
{
	public partial class Informe : Stimulsoft.Report.StiReport 
	{
        #region Event handlers.
        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Overall saldo over sp_conAnalisisItem with no band scope. Because StoreToPrinted is
            // set, this placeholder is kept on the printed component, and Text86_GetValue_End
            // replaces it once the sums are complete.
            e.Value = "#%#{Sum(sp_conAnalisisItem.debe)-Sum(sp_conAnalisisItem.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text86_GetValue_End(StiComponent sender)
        {
            // Sum1 holds the debe total and Sum2 the haber total, in the same order as the
            // placeholder expression. Each is converted to decimal before the subtraction, so a
            // debe of 1500 and a haber of 400 print as 1100 in Text86's format. A negative result
            // means haber exceeded debe, and swapping the two operands would flip the sign.
            return Text86.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text86_Sum1.GetValue(), typeof(decimal), true) - (decimal)ChangeType(Text86_Sum2.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Guard for the layout that responds to Condicion 3. For any other value it makes the
        /// sender transparent, removes every border side and disables it, so the component is not
        /// printed. The sender must implement IStiBrush and IStiBorder and be a StiComponent,
        /// otherwise the casts throw InvalidCastException.
        /// </summary>
        private void Por_Cuenta_Cuenta_Conditions(object sender, System.EventArgs e)
        {
            if (this.Condicion != 3)
            {
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)(sender)).Border = (Stimulsoft.Base.Drawing.StiBorder)((IStiBorder)(sender)).Border.Clone();
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }

        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The leading digit of the title matches the Condicion value that this layout's guard
            // keeps.
            e.Value = "3Análisis de Item de Gasto \r\n";
        }
        public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha :";
        }
        public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas :";
        }
        public void Text68__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Start of the date range, passed through CheckExcelValue and formatted with Text68's
            // own TextFormat. FECINI/FECFIN, CTAINI/CTAFIN and ITEMINI/ITEMFIN are each printed as
            // a pair in this header, and the literal "al" labels below go with them.
            e.Value = Text68.TextFormat.Format(CheckExcelValue(sender, this.FECINI));
        }
        public void Text69__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text69.TextFormat.Format(CheckExcelValue(sender, this.FECFIN));
        }
        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text88.TextFormat.Format(CheckExcelValue(sender, this.CTAINI));
        }
        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text89.TextFormat.Format(CheckExcelValue(sender, this.CTAFIN));
        }
        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Item de Gasto :";
        }
        public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text91.TextFormat.Format(CheckExcelValue(sender, this.ITEMINI));
        }
        public void Text92__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text92.TextFormat.Format(CheckExcelValue(sender, this.ITEMFIN));
        }
        public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text95__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Name read from the current row of sp_Registro_Sel. The headers of the other two
            // layouts read the same field.
            e.Value = ToString(sender, sp_Registro_Sel.nombre_fantasia, true);
        }
        public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text97.TextFormat.Format(CheckExcelValue(sender, this.Today));
        }
        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text98.TextFormat.Format(CheckExcelValue(sender, this.Time));
        }
        public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // "Page N of M" needs the final page count, which is not known while the page is being
            // built. It therefore uses the same deferred placeholder, and Text99_GetValue_End
            // resolves it.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }
        public string Text99_GetValue_End(StiComponent sender)
        {
            return ToString(sender, this.PageNofM, true);
        }
        public void Text101__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }
        public void Text102__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }
        public void Text103__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }
        public void Text104__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Item";
        }
        public void GroupHeaderBand5__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark text joins the account code and name with " - ", so code 110 and name Caja
            // give "110 - Caja". It reads these fields from sp_conAnalisisItem, not from
            // sp_conAnalisisItem_Cuenta, which this layout's grouping uses.
            e.Value = ToString(sp_conAnalisisItem.cuenta) + " - " + ToString(sp_conAnalisisItem.NombreCuenta);
        }
        public void GroupHeaderBand5__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Group condition: a new group header starts whenever sp_conAnalisisItem_Cuenta.cuenta
            // changes from one row to the next. Rows therefore need to arrive ordered by cuenta to
            // get one group per account.
            e.Value = sp_conAnalisisItem_Cuenta.cuenta;
        }
        public void Text100__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisItem_Cuenta.cuenta, true);
        }
        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisItem_Cuenta.NombreCuenta, true);
        }
        public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text105.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem_Cuenta.debe));
        }
        public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text106.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem_Cuenta.haber));
        }
        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Saldo of the current row only: its debe minus its haber, not a running balance
            // across rows.
            e.Value = Text107.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem_Cuenta.debe - sp_conAnalisisItem_Cuenta.haber));
        }
        public void Text124__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // A literal label, passed through CheckExcelValue and the component's format in the
            // same way as a data value.
            e.Value = Text124.TextFormat.Format(CheckExcelValue(sender, "Total General"));
        }
        public void Text125__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe total scoped to DataBand2, so only rows printed by that band are added.
            // Text125_GetValue_End formats the result.
            e.Value = "#%#{Sum(DataBand2,sp_conAnalisisItem_Cuenta.debe)}";
            e.StoreToPrinted = true;
        }
        public string Text125_GetValue_End(StiComponent sender)
        {
            // Converts the collected debe sum to decimal and applies Text125's format. The haber
            // total in Text126 follows the same steps.
            return Text125.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text125_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text126__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand2,sp_conAnalisisItem_Cuenta.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text126_GetValue_End(StiComponent sender)
        {
            return Text126.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text126_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text127__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Overall saldo for the layout that reads sp_conAnalisisItem_Cuenta.
            // Text127_GetValue_End subtracts the haber sum (Sum2) from the debe sum (Sum1).
            e.Value = "#%#{Sum(sp_conAnalisisItem_Cuenta.debe)-Sum(sp_conAnalisisItem_Cuenta.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text127_GetValue_End(StiComponent sender)
        {
            return Text127.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text127_Sum1.GetValue(), typeof(decimal), true) - (decimal)ChangeType(Text127_Sum2.GetValue(), typeof(decimal), true)));
        }
        #endregion

        #region Event handlers.
        /// <summary>
        /// Same hiding steps as the Condicion 3 guard, but the component is kept only when
        /// Condicion is 4.
        /// </summary>
        private void Por_Item_Item_Conditions(object sender, System.EventArgs e)
        {
            if (this.Condicion != 4)
            {
                ((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)(sender)).Border = (Stimulsoft.Base.Drawing.StiBorder)((IStiBorder)(sender)).Border.Clone();
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }

        public void Text109__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Title for this layout. Its leading digit matches the Condicion value 4 that the
            // guard above keeps.
            e.Value = "4Análisis de Item de Gasto \r\n";
        }
        public void Text110__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha :";
        }
        public void Text111__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas :";
        }
        public void Text112__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Repeats the header range fields of the other layouts, each formatted by this
            // layout's own text components.
            e.Value = Text112.TextFormat.Format(CheckExcelValue(sender, this.FECINI));
        }
        public void Text113__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text113.TextFormat.Format(CheckExcelValue(sender, this.FECFIN));
        }
        public void Text114__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text114.TextFormat.Format(CheckExcelValue(sender, this.CTAINI));
        }
        public void Text115__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text115.TextFormat.Format(CheckExcelValue(sender, this.CTAFIN));
        }
        public void Text116__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Item de Gasto :";
        }
        public void Text117__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text117.TextFormat.Format(CheckExcelValue(sender, this.ITEMINI));
        }
        public void Text118__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text118.TextFormat.Format(CheckExcelValue(sender, this.ITEMFIN));
        }
        public void Text119__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text120__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text121__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text122__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Name from the current row of sp_Registro_Sel, as in the other headers.
            e.Value = ToString(sender, sp_Registro_Sel.nombre_fantasia, true);
        }
        public void Text123__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text123.TextFormat.Format(CheckExcelValue(sender, this.Today));
        }
        public void Text128__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text128.TextFormat.Format(CheckExcelValue(sender, this.Time));
        }
        public void Text129__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Deferred page count, resolved in Text129_GetValue_End after the page count is known.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }
        public string Text129_GetValue_End(StiComponent sender)
        {
            return ToString(sender, this.PageNofM, true);
        }
        public void Text130__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }
        public void Text131__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }
        public void Text132__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }
        public void Text133__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Item";
        }
        public void GroupHeaderBand6__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark built from the account code and name of sp_conAnalisisItem, even though
            // this layout groups by codItem.
            e.Value = ToString(sp_conAnalisisItem.cuenta) + " - " + ToString(sp_conAnalisisItem.NombreCuenta);
        }
        public void GroupHeaderBand6__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Groups rows by sp_conAnalisisItem_Item.codItem; a new header begins each time the
            // code differs from the previous row.
            e.Value = sp_conAnalisisItem_Item.codItem;
        }
        public void Text134__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisItem_Item.codItem, true);
        }
        public void Text135__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisItem_Item.Item, true);
        }
        public void Text136__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text136.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem_Item.debe));
        }
        public void Text137__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text137.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem_Item.haber));
        }
        public void Text138__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-row saldo from the item row: debe minus haber. For example, debe 0 and haber 250
            // give -250.
            e.Value = Text138.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem_Item.debe - sp_conAnalisisItem_Item.haber));
        }
        public void Text139__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text139.TextFormat.Format(CheckExcelValue(sender, "Total General"));
        }
        public void Text140__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe total limited to DataBand3's rows. The haber total in Text141 uses the same
            // scope.
            e.Value = "#%#{Sum(DataBand3,sp_conAnalisisItem_Item.debe)}";
            e.StoreToPrinted = true;
        }
        public string Text140_GetValue_End(StiComponent sender)
        {
            return Text140.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text140_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text141__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand3,sp_conAnalisisItem_Item.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text141_GetValue_End(StiComponent sender)
        {
            return Text141.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text141_Sum.GetValue(), typeof(decimal), true)));
        }
        public void Text142__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Overall saldo for this layout. Text142_GetValue_End computes Sum1 minus Sum2, that
            // is, the debe total minus the haber total.
            e.Value = "#%#{Sum(sp_conAnalisisItem_Item.debe)-Sum(sp_conAnalisisItem_Item.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text142_GetValue_End(StiComponent sender)
        {
            return Text142.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text142_Sum1.GetValue(), typeof(decimal), true) - (decimal)ChangeType(Text142_Sum2.GetValue(), typeof(decimal), true)));
        }
        #endregion

        #region Event handlers.
		/// <summary>
		/// Guard for the layout that groups sp_conAnalisisItem rows by item and by account. The
		/// component survives only when Condicion is 2; otherwise it is blanked and disabled as in
		/// the other guards.
		/// </summary>
		private void PorItem_Conditions(object sender, System.EventArgs e)
		{
			if (this.Condicion != 2)
			{
				((IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				((IStiBorder)(sender)).Border = (Stimulsoft.Base.Drawing.StiBorder)((IStiBorder)(sender)).Border.Clone();
                ((IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((StiComponent)(sender)).Enabled = false;
			}
		}

		public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Title for this layout. Its leading digit matches the Condicion value 2 checked by
			// PorItem_Conditions.
			e.Value = "2Análisis de Item de Gasto\r\n";
		}
		public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Fecha :";
		}
		public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Cuentas :";
		}
		public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text4.TextFormat.Format(CheckExcelValue(sender, this.FECINI));
		}
		public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text5.TextFormat.Format(CheckExcelValue(sender, this.FECFIN));
		}
		public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text7.TextFormat.Format(CheckExcelValue(sender, this.CTAINI));
		}
		public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text19.TextFormat.Format(CheckExcelValue(sender, this.CTAFIN));
		}
		public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Item de Gasto :";
		}
		public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text23.TextFormat.Format(CheckExcelValue(sender, this.ITEMINI));
		}
		public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text27.TextFormat.Format(CheckExcelValue(sender, this.ITEMFIN));
		}
		public void Text35__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "al";
		}
		public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "al";
		}
		public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "al";
		}
		public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Name from the current row of sp_Registro_Sel, shown in this layout's header.
			e.Value = ToString(sender, sp_Registro_Sel.nombre_fantasia, true);
		}
		public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text73.TextFormat.Format(CheckExcelValue(sender, this.Today));
		}
		public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text11.TextFormat.Format(CheckExcelValue(sender, this.Time));
		}
		public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Deferred "Page N of M", finished by Text12_GetValue_End once the page count exists.
			e.Value = "#%#{PageNofM}";
			e.StoreToPrinted = true;
		}
		public string Text12_GetValue_End(StiComponent sender)
		{
			return ToString(sender, this.PageNofM, true);
		}
		public void GroupHeaderBand1__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Bookmark for each item group: item code and description joined by " - ".
			e.Value = ToString(sp_conAnalisisItem.codItem) + " - " + ToString(sp_conAnalisisItem.Item);
		}
		public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Item-level group condition: a new header starts whenever sp_conAnalisisItem.codItem
			// changes between consecutive rows.
			e.Value = sp_conAnalisisItem.codItem;
		}
		public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Prefixes the item description with "ITEM: ", so a description of Combustible prints
			// "ITEM: Combustible".
			e.Value = Text26.TextFormat.Format(CheckExcelValue(sender, "ITEM: " + sp_conAnalisisItem.Item));
		}
		public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Debe";
		}
		public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Haber";
		}
		public void Text20__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Saldo";
		}
		public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Cuenta\r\n";
		}
		public void GroupHeaderBand3__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Bookmark for each account group: account code and name joined by " - ".
			e.Value = ToString(sp_conAnalisisItem.cuenta) + " - " + ToString(sp_conAnalisisItem.NombreCuenta);
		}
		public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Account-level group condition on sp_conAnalisisItem.cuenta. Sums scoped to
			// GroupHeaderBand3 use these groups.
			e.Value = sp_conAnalisisItem.cuenta;
		}
		public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Debe subtotal scoped to GroupHeaderBand3, so it covers only the rows of the current
			// account group and starts over for each new group.
			e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisItem.debe)}";
			e.StoreToPrinted = true;
		}
		public string Text71_GetValue_End(StiComponent sender)
		{
			// Converts the group's debe sum to decimal and formats it. Text72_GetValue_End does
			// the same for haber.
			return Text71.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text71_Sum.GetValue(), typeof(decimal), true)));
		}
		public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
		}
		public string Text72_GetValue_End(StiComponent sender)
		{
            return Text72.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text72_Sum.GetValue(), typeof(decimal), true)));
		}
		public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Saldo with no band scope. Text74_GetValue_End subtracts the haber sum (Sum2) from
			// the debe sum (Sum1).
			e.Value = "#%#{Sum(sp_conAnalisisItem.debe)-Sum(sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
		}
		public string Text74_GetValue_End(StiComponent sender)
		{
            return Text74.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text74_Sum1.GetValue(), typeof(decimal), true) - (decimal)ChangeType(Text74_Sum2.GetValue(), typeof(decimal), true)));
		}
		public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Account code and name on one line, e.g. "110 - Caja".
			e.Value = ToString(sender, sp_conAnalisisItem.cuenta, true) + " - " + ToString(sender, sp_conAnalisisItem.NombreCuenta, true);
		}
		public void Datasp_conAnalisisCtaCte_fecha__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Row date in the component's own format.
			e.Value = Datasp_conAnalisisCtaCte_fecha.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem.fecha));
		}
		public void Datasp_conAnalisisCtaCte_numero__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
            // The tag joins tipo, numero and fecha with " - ", followed by an extra " - - " and
            // then the date as day.month.four-digit year. For example, tipo FC and numero 123 give
            // "FC - 123 - - " followed by the date. These calls pass false to ToString, where the
            // displayed fields pass true.
            e.Value = ToString(sender, sp_conAnalisisItem.tipo, false) + " - " + ToString(sender, sp_conAnalisisItem.numero, false) + " - - " + ToString(sender, Format("{0:dd.MM.yyyy}", sp_conAnalisisItem.fecha), false);
		}
		public void Datasp_conAnalisisCtaCte_numero__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
            // Document number shown in the detail row.
            e.Value = ToString(sender, sp_conAnalisisItem.numero, true);
		}
		public void Datasp_conAnalisisCtaCte_TipoComprobante__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ToString(sender, sp_conAnalisisItem.TipoComprobante, true);
		}
		public void Datasp_conAnalisisCtaCte_glosa_linea__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ToString(sender, sp_conAnalisisItem.glosa_linea, true);
		}
		public void Datasp_conAnalisisCtaCte_debe__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Row debe, formatted. Text21 below subtracts the row haber from it.
			e.Value = Datasp_conAnalisisCtaCte_debe.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem.debe));
		}
		public void Datasp_conAnalisisCtaCte_haber__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Datasp_conAnalisisCtaCte_haber.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem.haber));
		}
		public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
            e.Value = ToString(sender, sp_conAnalisisItem.linea, true);
		}
		public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Saldo of this detail line alone: debe minus haber. A line with debe 300 and haber 0
			// prints 300; the value does not carry over to the next line.
			e.Value = Text21.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisItem.debe - sp_conAnalisisItem.haber));
		}
		public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ToString(sender, sp_conAnalisisItem.cuenta, true);
		}
		public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Literal label for the item-group total, formatted like data.
			e.Value = Text34.TextFormat.Format(CheckExcelValue(sender, "Total Item"));
		}
		public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Debe subtotal scoped to GroupHeaderBand1, so it adds up all rows of the current item
			// code and starts over when codItem changes.
			e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisItem.debe)}";
			e.StoreToPrinted = true;
		}
		public string Text31_GetValue_End(StiComponent sender)
		{
            return Text31.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text31_Sum.GetValue(), typeof(decimal), true)));
		}
		public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Haber subtotal for the current GroupHeaderBand1 group, stored as a placeholder so
			// the value can be filled in once the group's rows are summed.
			e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
		}
        #endregion
    }
}
