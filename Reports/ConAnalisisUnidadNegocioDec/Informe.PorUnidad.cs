/*
 * Supplies the text shown by the components of a Stimulsoft report that analyses ledger movements
 * from sp_conAnalisisUnidad. The text covers fixed captions, the chosen parameters (dates, account
 * range and unit range), group captions, detail columns, and debit, credit and balance totals.
 * Each component has a __GetValue handler. Totals and the page counter set a "#%#{...}" expression
 * with StoreToPrinted, and a matching _GetValue_End method later builds the final text from the
 * _Sum, _Sum1 and _Sum2 aggregate members. Every balance expression here is credit (haber) minus
 * debit (debe). The two condition handlers disable components unless Condicion is 2 (PorUnidad) or
 * 1 (PorCuenta), so one parameter decides which set prints.
 */
using System;
using System.Drawing;
using System.Drawing.Printing;
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Styles;
using Stimulsoft.Report.Blocks;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Gauge;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.Charts;
using Stimulsoft.Report.BarCodes;
using Stimulsoft.Report.Maps;
using Stimulsoft.Report.Table;
using Stimulsoft.Report.Functions;

namespace Reports
{
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// The handler returns the expression text rather than a number. StoreToPrinted keeps that
        /// text on the printed copy, so Text146_GetValue_End can replace it with the balance once
        /// both sums are known.
        /// </summary>
        public void Text146__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text146_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Both aggregates go through ChangeType to decimal before the subtraction, so mixed
            // numeric types still subtract exactly. For example, 1500 credited and 400 debited
            // give 1100, and 300 credited against 450 debited give -150. The result passes through
            // CheckExcelValue and then Text146.TextFormat.
            return Text146.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text146_Sum1.GetValue(),typeof(decimal), true) - (decimal)ChangeType(Text146_Sum2.GetValue(),typeof(decimal), true)));
            
        }
        public void Text147__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Current row's account name, passed through CheckExcelValue and then formatted with
            // this component's own TextFormat.
            e.Value = Text147.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.NombreCuenta));
        }
        public void Text148__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text148.TextFormat.Format(CheckExcelValue(sender,"Total "));
        }
        public void Text149__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Fixed caption for the business-unit total row. It goes through the same formatting
            // path as the data values.
            e.Value = Text149.TextFormat.Format(CheckExcelValue(sender,"Total U.de Negocio "));
        }
        public void Text150__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The debit total of the business unit: Text150_Sum is reset in GroupHeaderBand5__BeginRender,
            // whatever band is named here. The matching credit total is Text151. Text159 and Text160 do the
            // same for GroupHeaderBand7, and Text71 and Text72 for GroupHeaderBand3.
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        /// <summary>
        /// Converts the debit aggregate to decimal and formats it. An empty aggregate is left to
        /// ChangeType with its third argument set to true.
        /// </summary>
        public string Text150_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            return Text150.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text150_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text151__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Credit counterpart of Text150, scoped to the same band. The pair feeds the debit and
            // credit columns of one total row.
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisUnidad.haber)}";

            e.StoreToPrinted = true;

        }
        public string Text151_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            return Text151.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text151_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text152__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same two-phase balance as Text146: the expression text first, and
            // Text152_GetValue_End supplies the number.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text152_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Balance of this row is credit aggregate minus debit aggregate. A total row with both
            // sums equal shows zero.
            return Text152.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text152_Sum1.GetValue(),typeof(decimal), true) - (decimal)ChangeType(Text152_Sum2.GetValue(),typeof(decimal), true)));
            
        }
        public void Text162__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Business-unit name of the current row, shown with Text162's format.
            e.Value = Text162.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.UnidadNegocio));
        }
        public void Text158__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text158.TextFormat.Format(CheckExcelValue(sender,"Total Análisis Adic."));
        }
        public void Text159__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debit total limited to the rows of GroupHeaderBand7. Text160 is the credit half and
            // Text161 the balance of the same row.
            e.Value = "#%#{Sum(GroupHeaderBand7,sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text159_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // End-phase value for Text159, read from Text159_Sum after the rows have been summed.
            return Text159.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text159_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text160__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand7,sp_conAnalisisUnidad.haber)}";

            e.StoreToPrinted = true;

        }
        public string Text160_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            return Text160.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text160_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text161__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Balance for the GroupHeaderBand7 total row, resolved later by Text161_GetValue_End.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text161_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Same subtraction order as the other balances, Sum1 minus Sum2, matching haber minus
            // debe in the expression above.
            return Text161.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text161_Sum1.GetValue(),typeof(decimal), true) - (decimal)ChangeType(Text161_Sum2.GetValue(),typeof(decimal), true)));
            
        }
        public void Text163__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the additional-analysis description of the current row. Text158 labels the
            // total that follows it.
            e.Value = Text163.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.DescripAnalisis));
        }
        public void Text153__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text153.TextFormat.Format(CheckExcelValue(sender,"TOTAL GENERAL"));
        }
        public void Text154__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debit total over every row of DataBand2, used for the grand total. Text155 gives the
            // credit and Text156 the balance.
            e.Value = "#%#{Sum(DataBand2,sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text154_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Formats the grand debit total from Text154_Sum once the data band has finished.
            return Text154.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text154_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text155__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DataBand2,sp_conAnalisisUnidad.haber)}";

            e.StoreToPrinted = true;

        }
        public string Text155_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Formats the grand credit total from Text155_Sum in the same way.
            return Text155.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text155_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text156__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text156_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Grand balance: total credit minus total debit, converted to decimal first.
            return Text156.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text156_Sum1.GetValue(),typeof(decimal), true) - (decimal)ChangeType(Text156_Sum2.GetValue(),typeof(decimal), true)));
            
        }
        // Conditions for PorUnidad
        private void PorUnidad_Conditions(object sender, System.EventArgs e)
        {
            // For any Condicion other than 2, the component is hidden and also stripped of fill
            // and borders. The border is replaced with a clone before its sides are cleared, so
            // the edit lands on the new object and not on the one previously assigned.
            if (Condicion != 2)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption holding only a line break, used as blank text.
            e.Value = "\r\n";
        }
        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Análisis por Unidad de Negocio\r\n";
        }
        public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Start date parameter FECINI, formatted by the component. Text5 shows the end date
            // FECFIN, and Text36 supplies the "al" between them.
            e.Value = Text4.TextFormat.Format(CheckExcelValue(sender,FECINI));
        }
        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text5.TextFormat.Format(CheckExcelValue(sender,FECFIN));
        }
        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // First account of the selected range. Text7 shows the last, and Text105/Text106 hold
            // the connecting "al".
            e.Value = Text6.TextFormat.Format(CheckExcelValue(sender,CTAINI));
        }
        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text7.TextFormat.Format(CheckExcelValue(sender,CTAFIN));
        }
        public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Lower bound of the business-unit range, from UNIDADINI. Text23 shows UNIDADFIN.
            e.Value = Text22.TextFormat.Format(CheckExcelValue(sender,UNIDADINI));
        }
        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text23.TextFormat.Format(CheckExcelValue(sender,UNIDADFIN));
        }
        public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Reads nombre_fantasia from a second source, sp_Registro_Sel, not from the analysis
            // rows.
            e.Value = ToString(sender,sp_Registro_Sel.nombre_fantasia,true);
        }
        public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Date the report is rendered, via Today, formatted by Text73.
            e.Value = Text73.TextFormat.Format(CheckExcelValue(sender,Today));
        }

        public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha";
        }
        public void Text100__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas";
        }
        public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }
        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }
        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Desde unidad";
        }
        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Time of rendering, formatted by Text88. It pairs with Text73's date.
            e.Value = Text88.TextFormat.Format(CheckExcelValue(sender,Time));
        }
        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The total page count is known only after all pages are built, so the page counter
            // also uses the stored-expression pattern.
            e.Value = "#%#{PageNofM}";

            e.StoreToPrinted = true;

        }
        public string Text89_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Final "page N of M" text, built by ToString from PageNofM when the end phase runs.
            return ToString(sender,PageNofM, true);
            
        }
        public void GroupHeaderBand1__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark entry for each unit group, code and name joined by " - ". For example, code
            // 10 and name "Ventas" give "10 - Ventas".
            e.Value = ToString(sp_conAnalisisUnidad.uni_negocio) + " - " + ToString(sp_conAnalisisUnidad.UnidadNegocio);
        }
        /// <summary>
        /// Unit groups break on the code uni_negocio. The group header orders its rows by this
        /// value (ascending) before the data band's own sort, so each unit prints once.
        /// </summary>
        public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisUnidad.uni_negocio;
        }
        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The label has no space after the colon. For example, code 10 and name "Ventas" print
            // "UNIDAD DE NEGOCIO:10 - Ventas".
            e.Value = Text26.TextFormat.Format(CheckExcelValue(sender,"UNIDAD DE NEGOCIO:" + sp_conAnalisisUnidad.uni_negocio + " - " + sp_conAnalisisUnidad.UnidadNegocio));
        }
        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Fixed captions for the detail column headers follow: number, date, type, debit,
            // gloss, credit, line, balance and account.
            e.Value = "N°";
        }
        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha\r\n";
        }
        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Tipo";
        }
        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }
        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }
        public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }
        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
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
            // Bookmark entry for each account group, nested under its unit's bookmark, built as
            // cuenta " - " NombreCuenta.
            e.Value = ToString(sp_conAnalisisUnidad.cuenta) + " - " + ToString(sp_conAnalisisUnidad.NombreCuenta);
        }
        public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Account groups break on cuenta; the group orders its rows by it within each unit,
            // so each account prints once.
            e.Value = sp_conAnalisisUnidad.cuenta;
        }
        public void Text92__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account caption with two spaces on each side of the dash. For example, "CUENTA: 1101
            // -  Caja".
            e.Value = Text92.TextFormat.Format(CheckExcelValue(sender,"CUENTA: " + sp_conAnalisisUnidad.cuenta + "  -  " + sp_conAnalisisUnidad.NombreCuenta));
        }        
        public void Datasp_conAnalisisCtaCte_fecha__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Movement date of the detail row, passed through CheckExcelValue and this component's
            // format.
            e.Value = Datasp_conAnalisisCtaCte_fecha.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.fecha));
        }
        public void Datasp_conAnalisisCtaCte_numero__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Tag made of tipo, numero, linea and fecha joined by " @ ". For example, "CI @ 25 @ 3
            // @ <fecha>". Together these identify the voucher line behind the printed row. Here
            // the last argument of ToString is false, while the displayed values use true.
            e.Value = ToString(sender, sp_conAnalisisUnidad.tipo, false) + " @ " + ToString(sender, sp_conAnalisisUnidad.numero, false) + " @ " + ToString(sender, sp_conAnalisisUnidad.linea, false) + " @ " + ToString(sender, sp_conAnalisisUnidad.fecha, false);
        }
        public void Datasp_conAnalisisCtaCte_numero__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisUnidad.numero, true);
        }
        public void Datasp_conAnalisisCtaCte_TipoComprobante__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Same tag as the number column, so either cell carries identical voucher
            // identification.
            e.Value = ToString(sender, sp_conAnalisisUnidad.tipo, false) + " @ " + ToString(sender, sp_conAnalisisUnidad.numero, false) + " @ " + ToString(sender, sp_conAnalisisUnidad.linea, false) + " @ " + ToString(sender, sp_conAnalisisUnidad.fecha, false);
        }
        public void Datasp_conAnalisisCtaCte_TipoComprobante__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisUnidad.TipoComprobante, true);
        }        
        public void Datasp_conAnalisisCtaCte_glosa_linea__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisUnidad.glosa_linea, true);
        }
        public void Datasp_conAnalisisCtaCte_debe__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debit amount of the row. The credit column below is formatted the same way, and
            // Text21 derives the row balance from both.
            e.Value = Datasp_conAnalisisCtaCte_debe.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.debe));
        }
        public void Datasp_conAnalisisCtaCte_haber__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Datasp_conAnalisisCtaCte_haber.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.haber));
        }
        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisUnidad.linea, true);
        }
        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row balance computed directly from the current fields, with no aggregate. For
            // example, haber 0 and debe 250 give -250.
            e.Value = Text21.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.haber - sp_conAnalisisUnidad.debe));
        }
        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisUnidad.cuenta, true);
        }
        public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debit total scoped to GroupHeaderBand3, the account group. Text72 is its credit and
            // Text74 its balance.
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text71_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Formats the account-level debit sum collected in Text71_Sum.
            return Text71.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text71_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisUnidad.haber)}";

            e.StoreToPrinted = true;

        }
        public string Text72_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Formats the account-level credit sum collected in Text72_Sum.
            return Text72.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text72_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text74_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Account balance: credit aggregate minus debit aggregate, each converted to decimal.
            return Text74.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text74_Sum1.GetValue(),typeof(decimal), true) - (decimal)ChangeType(Text74_Sum2.GetValue(),typeof(decimal), true)));
            
        }
        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account name repeated on the account total row, next to the "Total " caption from
            // Text19.
            e.Value = Text3.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.NombreCuenta));
        }
        public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text19.TextFormat.Format(CheckExcelValue(sender,"Total "));
        }
        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text34.TextFormat.Format(CheckExcelValue(sender,"Total Unidad de Negocio"));
        }
        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debit total scoped to GroupHeaderBand1, the unit group keyed on uni_negocio. Text32
            // holds the credit total and Text33 the balance.
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text31_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Formats the unit-level debit sum from Text31_Sum.
            return Text31.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text31_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisUnidad.haber)}";

            e.StoreToPrinted = true;

        }
        public string Text32_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Formats the unit-level credit sum from Text32_Sum.
            return Text32.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text32_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text33_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Unit balance, computed the same way as the account balance but over the whole unit
            // group.
            return Text33.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text33_Sum1.GetValue(),typeof(decimal), true) - (decimal)ChangeType(Text33_Sum2.GetValue(),typeof(decimal), true)));
            
        }
        public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text79.TextFormat.Format(CheckExcelValue(sender,"Total General"));
        }
        public void Text76__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debit total over the Datasp_conAnalisisCtaCte data band for the "Total General" row.
            // Text77 and Text78 give its credit and balance.
            e.Value = "#%#{Sum(Datasp_conAnalisisCtaCte,sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text76_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Formats the overall debit sum held by Text76_Sum.
            return Text76.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text76_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(Datasp_conAnalisisCtaCte,sp_conAnalisisUnidad.haber)}";

            e.StoreToPrinted = true;

        }
        public string Text77_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Formats the overall credit sum held by Text77_Sum.
            return Text77.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text77_Sum.GetValue(),typeof(decimal), true)));
            
        }
        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";

            e.StoreToPrinted = true;

        }
        public string Text78_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            
            // Overall balance: total credit minus total debit. For example, 9000 and 9000 give
            // zero.
            return Text78.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(Text78_Sum1.GetValue(),typeof(decimal), true) - (decimal)ChangeType(Text78_Sum2.GetValue(),typeof(decimal), true)));
            
        }
        // Conditions for PorCuenta
        private void PorCuenta_Conditions(object sender, System.EventArgs e)
        {
            // Mirror of PorUnidad_Conditions, but these components print only when Condicion is 1.
            // With any value other than 1 or 2, both sets are disabled.
            if (Condicion != 1)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The handlers from here down repeat the header captions and parameter values of
            // Text98–Text23 for a second header. They read the same FECINI, FECFIN, CTAINI, CTAFIN
            // and UNIDADINI values.
            e.Value = "\r\n";
        }
        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha";
        }
        public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas";
        }
        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Start date again, formatted by Text28's own format, which may differ from Text4's.
            e.Value = Text28.TextFormat.Format(CheckExcelValue(sender,FECINI));
        }
        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text29.TextFormat.Format(CheckExcelValue(sender,FECFIN));
        }
        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text30.TextFormat.Format(CheckExcelValue(sender,CTAINI));
        }
        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text38.TextFormat.Format(CheckExcelValue(sender,CTAFIN));
        }
        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Desde unidad";
        }
        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Lower unit bound for the second header, taken from the same UNIDADINI parameter as
            // Text22.
            e.Value = Text40.TextFormat.Format(CheckExcelValue(sender,UNIDADINI));
        }
    }
}
