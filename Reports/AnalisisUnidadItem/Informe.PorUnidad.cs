/*
 * Supplies the values that a Stimulsoft report prints for an accounting analysis of
 * sp_conAnalisisUnidad rows, covering fixed labels, the filter ranges, header data, one line per
 * row, and debit, credit and balance totals. Rows are grouped on uni_negocio, cuenta and coditem,
 * and each grouping supplies both its break value and a bookmark caption. Every summed total in
 * this code works in two phases: its GetValue writes a "#%#{...}" placeholder with StoreToPrinted
 * set, its band's BeginRender resets the accumulators and clears the text, and its band's
 * EndRender attaches the matching _GetValue_End method that formats the accumulated amount.
 * BeginRender must therefore run before a group's rows are summed and EndRender after, or a total
 * would carry earlier amounts or stay a placeholder. A separate condition handler hides the UNIDAD
 * component when Condicion is 2.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Data;
using Stimulsoft.Controls;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Engine;
using Stimulsoft.Base.Drawing;

namespace Reports
{
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Fixed labels such as this one still go through CheckExcelValue and the component's
            // TextFormat, so they follow the same formatting path as data values.
            e.Value=Text94.TextFormat.Format(CheckExcelValue(sender, "Total General"));
        }

        #region Conditions
        /// <summary>
        /// Conditional-format handler for UNIDAD: when Condicion is 2 the component gets a
        /// transparent fill, no border sides and is disabled; any other value leaves its designed
        /// look unchanged.
        /// </summary>
        private void UNIDAD_Conditions(object sender, System.EventArgs e)
        {
            if (Condicion == 2)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }
        #endregion

        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The trailing CRLF adds an empty line under the title text.
            e.Value="Análisis por U. de Negocio/Item\r\n";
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
            // Text4 and Text5 print FECINI and FECFIN, the date range that sits with the "Fecha :"
            // label.
            e.Value=Text4.TextFormat.Format(CheckExcelValue(sender, FECINI));
        }

        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=Text5.TextFormat.Format(CheckExcelValue(sender, FECFIN));
        }

        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Text6 and Text7 print the account range CTAINI to CTAFIN shown under "Cuentas :".
            e.Value=Text6.TextFormat.Format(CheckExcelValue(sender, CTAINI));
        }

        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=Text7.TextFormat.Format(CheckExcelValue(sender, CTAFIN));
        }

        public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocio :";
        }

        public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Text22 and Text23 print the UNIDADINI to UNIDADFIN range shown under "Unidad de
            // Negocio :".
            e.Value=Text22.TextFormat.Format(CheckExcelValue(sender, UNIDADINI));
        }

        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=Text23.TextFormat.Format(CheckExcelValue(sender, UNIDADFIN));
        }

        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Text27, Text35 and Text36 each return the same "al" connector, one for each of the
            // three ranges printed in the header.
            e.Value = "al";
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
            // This header value comes from sp_Registro_Sel, not from the rows being analysed.
            e.Value=ToString(sender, sp_Registro_Sel.nombre_fantasia,true);
        }

        public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Today and Time give the moment the report is rendered, formatted by Text73 and
            // Text88.
            e.Value=Text73.TextFormat.Format(CheckExcelValue(sender, Today));
        }

        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=Text88.TextFormat.Format(CheckExcelValue(sender, Time));
        }

        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The total page count is only known after every page is rendered, so a placeholder is
            // stored in the printed component and Text89_GetValue_End supplies the real text
            // later.
            e.Value="#%#{PageNofM}";
            e.StoreToPrinted=true;        
        }
        
        public string Text89_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Returns the finished PageNofM text that replaces the placeholder written by
            // Text89__GetValue.
            return ToString(sender, PageNofM, true);
        }

        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Item";
        }

        public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void Text20__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void GroupHeaderBand1__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark caption for a business-unit group, code then name; for uni_negocio 10 and
            // UnidadNegocio "Central" it reads "10 - Central".
            e.Value = ToString(sp_conAnalisisUnidad.uni_negocio) + " - " + ToString(sp_conAnalisisUnidad.UnidadNegocio);
        }

        public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Break value of the unit grouping: a new group starts whenever uni_negocio changes
            // from one row to the next.
            e.Value = sp_conAnalisisUnidad.uni_negocio;
        }

        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The unit name is prefixed with "U. NEGOCIO: " in the group header.
            e.Value=Text26.TextFormat.Format(CheckExcelValue(sender, "U. NEGOCIO: " + sp_conAnalisisUnidad.UnidadNegocio));
        }

        public void GroupHeaderBand3__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark caption for an account group, built as cuenta, " - ", NombreCuenta.
            e.Value = ToString(sp_conAnalisisUnidad.cuenta) + " - " + ToString(sp_conAnalisisUnidad.NombreCuenta);
        }

        public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Break value of the account grouping; rows with the same cuenta stay in one group
            // even if NombreCuenta differs.
            e.Value = sp_conAnalisisUnidad.cuenta;
        }

        public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The trailing "\r\n " adds a second, almost empty line under the account header.
            e.Value=Text93.TextFormat.Format(CheckExcelValue(sender, "CUENTA:        " + sp_conAnalisisUnidad.cuenta + "  -  " + sp_conAnalisisUnidad.NombreCuenta + "\r\n "));
        }

        public void GroupHeaderBand5__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark caption for an item group, built as coditem, " - ", item.
            e.Value = ToString(sp_conAnalisisUnidad.coditem) + " - " + ToString(sp_conAnalisisUnidad.item);
        }

        public void GroupHeaderBand5__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // This group breaks on the item code coditem, which its bookmark also shows, so two
            // codes with the same item name still form separate groups.
            e.Value = sp_conAnalisisUnidad.coditem;
        }

        public void Datasp_conAnalisisCtaCte_fecha__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=Datasp_conAnalisisCtaCte_fecha.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisUnidad.fecha));
        }

        public void Datasp_conAnalisisCtaCte_numero__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The tag joins tipo, numero, linea and fecha with " @ " between them; for tipo T,
            // numero 1045 and linea 2 it starts "T @ 1045 @ 2 @ " followed by the date text, so
            // the four parts can be split again on that separator.
            e.Value=ToString(sender, sp_conAnalisisUnidad.tipo,false)+" @ "+ToString(sender, sp_conAnalisisUnidad.numero,false)+" @ "+ToString(sender, sp_conAnalisisUnidad.linea,false)+" @ "+ToString(sender, sp_conAnalisisUnidad.fecha,false);
        }
        public void Datasp_conAnalisisCtaCte_numero__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=ToString(sender, sp_conAnalisisUnidad.numero,true);
        }

        public void Datasp_conAnalisisCtaCte_TipoComprobante__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=ToString(sender, sp_conAnalisisUnidad.TipoComprobante,true);
        }

        public void Datasp_conAnalisisCtaCte_glosa_linea__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=ToString(sender, sp_conAnalisisUnidad.glosa_linea,true);
        }

        public void Datasp_conAnalisisCtaCte_debe__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe and haber are formatted by their own components, so number formats can differ
            // per column.
            e.Value=Datasp_conAnalisisCtaCte_debe.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisUnidad.debe));
        }

        public void Datasp_conAnalisisCtaCte_haber__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=Datasp_conAnalisisCtaCte_haber.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisUnidad.haber));
        }

        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=ToString(sender, sp_conAnalisisUnidad.linea,true);
        }

        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row balance is debe minus haber; debe 150 and haber 40 gives 110, while debe 0 and
            // haber 75 gives -75.
            e.Value=Text21.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisUnidad.debe - sp_conAnalisisUnidad.haber));
        }

        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=ToString(sender, sp_conAnalisisUnidad.cuenta,true);
        }

        public void Text95__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Placeholder for the debe total of the current coditem group; the final value comes
            // from Text95_GetValue_End once GroupHeaderBand5 finishes rendering.
            e.Value="#%#{Sum(GroupHeaderBand5,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text95_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the accumulated object to decimal with ChangeType before checking and
            // formatting it; Text96, Text71, Text72, Text31, Text32, Text76 and Text77 follow the
            // same pattern.
            return Text95.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text95_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value="#%#{Sum(GroupHeaderBand5,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text96_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text96.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text96_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The expression has no band argument, but Text97_Sum1 and Text97_Sum2 are reset in
            // GroupHeaderBand5__BeginRender, so the balance covers only the current item group.
            e.Value="#%#{Sum(sp_conAnalisisUnidad.debe)-Sum(sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text97_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Sum1 holds debe and Sum2 holds haber; an item group with debe 500 and haber 320
            // prints 180.
            return Text97.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text97_Sum1.GetValue(), typeof(decimal), true)-(decimal)ChangeType(Text97_Sum2.GetValue(), typeof(decimal), true)));
        }

        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=Text98.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisUnidad.coditem + "   " + sp_conAnalisisUnidad.item));
        }

        public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=Text75.TextFormat.Format(CheckExcelValue(sender, "Total Cuenta"));
        }

        public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same debe total, but scoped to GroupHeaderBand3, the account grouping, and reset in
            // GroupHeaderBand3__BeginRender.
            e.Value="#%#{Sum(GroupHeaderBand3,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text71_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text71.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text71_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value="#%#{Sum(GroupHeaderBand3,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text72_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text72.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text72_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value="#%#{Sum(sp_conAnalisisUnidad.debe)-Sum(sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text74_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Account balance: Text74_Sum1 minus Text74_Sum2, both reset when GroupHeaderBand3
            // begins, so debe 1200 and haber 1500 for an account prints -300.
            return Text74.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text74_Sum1.GetValue(), typeof(decimal), true)-(decimal)ChangeType(Text74_Sum2.GetValue(), typeof(decimal), true)));
        }

        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=Text34.TextFormat.Format(CheckExcelValue(sender, "Total Unidad de Negocio"));
        }

        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe total scoped to GroupHeaderBand1, the business-unit grouping, reset in
            // GroupHeaderBand1__BeginRender.
            e.Value="#%#{Sum(GroupHeaderBand1,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text31_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text31.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text31_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value="#%#{Sum(GroupHeaderBand1,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text32_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text32.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text32_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value="#%#{Sum(sp_conAnalisisUnidad.debe)-Sum(sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text33_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Unit balance from Text33_Sum1 minus Text33_Sum2, which restart with each
            // GroupHeaderBand1.
            return Text33.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text33_Sum1.GetValue(), typeof(decimal), true)-(decimal)ChangeType(Text33_Sum2.GetValue(), typeof(decimal), true)));
        }

        public void Text76__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe total over the whole Datasp_conAnalisisCtaCte band; its accumulator is reset
            // only when that band begins, so it covers every row the band renders.
            e.Value="#%#{Sum(Datasp_conAnalisisCtaCte,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text76_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text76.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text76_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value="#%#{Sum(Datasp_conAnalisisCtaCte,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text77_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text77.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text77_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value="#%#{Sum(sp_conAnalisisUnidad.debe)-Sum(sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted=true;        
        }
        
        public string Text78_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Overall balance: total debe minus total haber across the data band, for example 9000
            // minus 8750 gives 250.
            return Text78.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text78_Sum1.GetValue(), typeof(decimal), true)-(decimal)ChangeType(Text78_Sum2.GetValue(), typeof(decimal), true)));
        }

        public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value=Text79.TextFormat.Format(CheckExcelValue(sender, "Total General"));
        }

        public void GroupHeaderBand6__BeginRender(object sender, System.EventArgs e)
        {
            // Resets the accumulators and clears the text of Text10, Text11 and Text12 when
            // GroupHeaderBand6 starts, so totals from an earlier group are neither added in nor
            // shown before the EndRender getters are attached.
            Text10_Sum.Init();
            Text10.TextValue="";
            Text11_Sum.Init();
            Text11.TextValue="";
            Text12_Sum1.Init();
            Text12.TextValue="";
            Text12_Sum2.Init();
            Text12.TextValue="";
        }

        public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
        {
            // Same reset for the totals tied to GroupHeaderBand2.
            Text70_Sum.Init();
            Text70.TextValue="";
            Text80_Sum.Init();
            Text80.TextValue="";
            Text81_Sum1.Init();
            Text81.TextValue="";
            Text81_Sum2.Init();
            Text81.TextValue="";
        }

        public void GroupHeaderBand4__BeginRender(object sender, System.EventArgs e)
        {
            // Same reset for the totals tied to GroupHeaderBand4.
            Text83_Sum.Init();
            Text83.TextValue="";
            Text84_Sum.Init();
            Text84.TextValue="";
            Text85_Sum1.Init();
            Text85.TextValue="";
            Text85_Sum2.Init();
            Text85.TextValue="";
        }

        public void Datasp_conAnalisisCtaCte__BeginRender(object sender, System.EventArgs e)
        {
            // Resets the totals tied to the data band, including Text76, Text77 and Text78, so
            // they start from zero on each rendering of that band.
            Text87_Sum.Init();
            Text87.TextValue="";
            Text90_Sum.Init();
            Text90.TextValue="";
            Text76_Sum.Init();
            Text76.TextValue="";
            Text77_Sum.Init();
            Text77.TextValue="";
            Text78_Sum1.Init();
            Text78.TextValue="";
            Text78_Sum2.Init();
            Text78.TextValue="";
        }

        public void DataBand1__BeginRender(object sender, System.EventArgs e)
        {
            // Both accumulators of Text91 restart together because they are reset as one pair.
            Text91_Sum1.Init();
            Text91.TextValue="";
            Text91_Sum2.Init();
            Text91.TextValue="";
        }

        public void GroupHeaderBand5__BeginRender(object sender, System.EventArgs e)
        {
            // Resets the coditem-level totals at the start of each GroupHeaderBand5, so each
            // item's debe, haber and balance start from zero.
            Text95_Sum.Init();
            Text95.TextValue="";
            Text96_Sum.Init();
            Text96.TextValue="";
            Text97_Sum1.Init();
            Text97.TextValue="";
            Text97_Sum2.Init();
            Text97.TextValue="";
        }

        public void GroupHeaderBand3__BeginRender(object sender, System.EventArgs e)
        {
            // Resets the account-level totals at the start of each GroupHeaderBand3.
            Text71_Sum.Init();
            Text71.TextValue="";
            Text72_Sum.Init();
            Text72.TextValue="";
            Text74_Sum1.Init();
            Text74.TextValue="";
            Text74_Sum2.Init();
            Text74.TextValue="";
        }

        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {
            // Resets the business-unit totals at the start of each GroupHeaderBand1.
            Text31_Sum.Init();
            Text31.TextValue="";
            Text32_Sum.Init();
            Text32.TextValue="";
            Text33_Sum1.Init();
            Text33.TextValue="";
            Text33_Sum2.Init();
            Text33.TextValue="";
        }

        public void GroupHeaderBand6__EndRender(object sender, System.EventArgs e)
        {
            // Attaching the _GetValue_End methods here, after the group's rows have been summed,
            // is what turns the stored placeholders into final amounts.
            Text10.SetText(new Stimulsoft.Report.Components.StiGetValue(Text10_GetValue_End));
            Text12.SetText(new Stimulsoft.Report.Components.StiGetValue(Text12_GetValue_End));
            Text11.SetText(new Stimulsoft.Report.Components.StiGetValue(Text11_GetValue_End));
        }

        public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
        {
            // Attaches the final getters for the totals tied to GroupHeaderBand2.
            Text70.SetText(new Stimulsoft.Report.Components.StiGetValue(Text70_GetValue_End));
            Text81.SetText(new Stimulsoft.Report.Components.StiGetValue(Text81_GetValue_End));
            Text80.SetText(new Stimulsoft.Report.Components.StiGetValue(Text80_GetValue_End));
        }

        public void GroupHeaderBand4__EndRender(object sender, System.EventArgs e)
        {
            // Attaches the final getters for the totals tied to GroupHeaderBand4.
            Text83.SetText(new Stimulsoft.Report.Components.StiGetValue(Text83_GetValue_End));
            Text85.SetText(new Stimulsoft.Report.Components.StiGetValue(Text85_GetValue_End));
            Text84.SetText(new Stimulsoft.Report.Components.StiGetValue(Text84_GetValue_End));
        }

        public void Datasp_conAnalisisCtaCte__EndRender(object sender, System.EventArgs e)
        {
            // Attaches the final getters for the data-band totals once every row has been
            // accumulated.
            Text87.SetText(new Stimulsoft.Report.Components.StiGetValue(Text87_GetValue_End));
            Text78.SetText(new Stimulsoft.Report.Components.StiGetValue(Text78_GetValue_End));
            Text77.SetText(new Stimulsoft.Report.Components.StiGetValue(Text77_GetValue_End));
            Text76.SetText(new Stimulsoft.Report.Components.StiGetValue(Text76_GetValue_End));
            Text90.SetText(new Stimulsoft.Report.Components.StiGetValue(Text90_GetValue_End));
        }

        public void DataBand1__EndRender(object sender, System.EventArgs e)
        {
            // Attaches the final getter for Text91 once DataBand1 has finished.
            Text91.SetText(new Stimulsoft.Report.Components.StiGetValue(Text91_GetValue_End));
        }

        public void GroupHeaderBand5__EndRender(object sender, System.EventArgs e)
        {
            // Attaches the final getters for the item totals: Text95 for debe, Text96 for haber
            // and Text97 for the balance.
            Text95.SetText(new Stimulsoft.Report.Components.StiGetValue(Text95_GetValue_End));
            Text97.SetText(new Stimulsoft.Report.Components.StiGetValue(Text97_GetValue_End));
            Text96.SetText(new Stimulsoft.Report.Components.StiGetValue(Text96_GetValue_End));
        }

        public void GroupHeaderBand3__EndRender(object sender, System.EventArgs e)
        {
            // Attaches the final getters for the account totals: Text71 for debe, Text72 for haber
            // and Text74 for the balance.
            Text71.SetText(new Stimulsoft.Report.Components.StiGetValue(Text71_GetValue_End));
            Text74.SetText(new Stimulsoft.Report.Components.StiGetValue(Text74_GetValue_End));
            Text72.SetText(new Stimulsoft.Report.Components.StiGetValue(Text72_GetValue_End));
        }
    }
}
