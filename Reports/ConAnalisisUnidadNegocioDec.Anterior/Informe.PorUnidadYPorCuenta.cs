/*
 * Supplies the text and totals for a Stimulsoft report that lists accounting lines (fecha, numero,
 * debe, haber) from sp_conAnalisisUnidad in two alternative layouts: one grouped by uni_negocio
 * then cuenta, the other grouped by cuenta then uni_negocio. Condicion picks the layout, because
 * PorUnidad_Conditions disables its components unless Condicion is 2 and PorCuenta_Conditions
 * disables its components unless Condicion is 1. Each layout has its own header, page-number,
 * bookmark, detail and total handlers reading the same parameters (FECINI, FECFIN, CTAINI, CTAFIN,
 * UNIDADINI, UNIDADFIN) and the same current row. Totals work in two steps: a __GetValue handler
 * returns a "#%#{...}" expression with StoreToPrinted set, and the paired _GetValue_End method
 * later formats the finished aggregate. Every saldo is haber minus debe.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using Stimulsoft.Base.Drawing;

namespace Reports
{
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Finishes a balance total as the first aggregate minus the second, each converted to
        /// decimal first; for example 1,000 and 400 give 600, and 400 and 1,000 give -600.
        /// </summary>
        public string Text138_GetValue_End(StiComponent sender)
        {
            return this.Text138.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text138_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text138_Sum2.GetValue(), typeof(decimal), true)));
        }

        public void Text139__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Sums debe over the rows of DataBand2; the expression is only the initial text, and
            // Text139_GetValue_End provides the printed figure.
            e.Value = "#%#{Sum(DataBand2,sp_conAnalisisUnidad.debe)}";
            // Keeps the value on the printed component so it can be replaced once the aggregate
            // has seen every row it covers.
            e.StoreToPrinted = true;
        }

        public string Text139_GetValue_End(StiComponent sender)
        {
            // Converts the finished Text139_Sum aggregate to decimal and formats it with this
            // component's own TextFormat, so the number format is set in the component, not here.
            return this.Text139.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text139_Sum.GetValue(), typeof(decimal), true)));
        }

        private void PorUnidad_Conditions(object sender, System.EventArgs e)
        {
            // Any Condicion other than 2, including 0 or 1, hides the component: it gets a
            // transparent brush, no border sides and Enabled false. The border is cloned before
            // Side is changed so that only this component's border is edited, not the instance it
            // started with.
            if (this.Condicion != 2)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;


            }
        }

        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Análisis por U. de Negocio\r\n";
        }

        public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Like the other parameter fields, FECINI passes through CheckExcelValue before the
            // component's TextFormat is applied.
            e.Value = this.Text4.TextFormat.Format(this.CheckExcelValue(sender, this.FECINI));
        }

        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text5.TextFormat.Format(this.CheckExcelValue(sender, this.FECFIN));
        }

        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text6.TextFormat.Format(this.CheckExcelValue(sender, this.CTAINI));
        }

        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text7.TextFormat.Format(this.CheckExcelValue(sender, this.CTAFIN));
        }

        public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text22.TextFormat.Format(this.CheckExcelValue(sender, this.UNIDADINI));
        }

        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text23.TextFormat.Format(this.CheckExcelValue(sender, this.UNIDADFIN));
        }

        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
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
            // Company name shown in the unit-layout header comes from the sp_Registro_Sel source,
            // not from the report's main data.
            e.Value = this.ToString(sender, this.sp_Registro_Sel.nombre_fantasia, true);
        }

        public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Today is formatted by Text73's TextFormat, so the date pattern is set on the
            // component.
            e.Value = this.Text73.TextFormat.Format(this.CheckExcelValue(sender, this.Today));
        }

        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha";
        }

        public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas";
        }

        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }

        public void Text109__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }

        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Desde unidad";
        }

        public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Prints time using Text49's own format.
            e.Value = this.Text49.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }

        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Page N of M cannot be known until every page is laid out, so the text is stored and
            // resolved later by Text50_GetValue_End.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        public string Text50_GetValue_End(StiComponent sender)
        {
            // Returns PageNofM as text once the page count is final.
            return this.ToString(sender, this.PageNofM, true);
        }

        public void GroupHeaderBand1__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark entry for each business-unit group, as code and name joined by " - ", for
            // example "10 - Ventas".
            e.Value = this.ToString(this.sp_conAnalisisUnidad.uni_negocio) + " - " + this.ToString(this.sp_conAnalisisUnidad.UnidadNegocio); ;
        }

        public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The group condition for the unit layout: the group header band starts a new group
            // whenever uni_negocio changes.
            e.Value = this.sp_conAnalisisUnidad.uni_negocio;
        }

        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Group heading text, built by string concatenation, so a null UnidadNegocio prints as
            // nothing after the dash.
            e.Value = this.Text26.TextFormat.Format(this.CheckExcelValue(sender, "UNIDAD DE NEGOCIO : " + this.sp_conAnalisisUnidad.uni_negocio + " - " + this.sp_conAnalisisUnidad.UnidadNegocio));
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
            // The trailing line break is kept in the column heading text.
            e.Value = "Cuenta\r\n";
        }

        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void GroupHeaderBand3__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark for account groups nested under each unit, using cuenta and NombreCuenta.
            e.Value = this.ToString(this.sp_conAnalisisUnidad.cuenta) + " - " + this.ToString(this.sp_conAnalisisUnidad.NombreCuenta); ;
        }

        public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Grouping key for the inner account groups of the unit layout.
            e.Value = this.sp_conAnalisisUnidad.cuenta;
        }

        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Balance total whose expression names no band, unlike the debe and haber totals next
            // to it that are scoped to GroupHeaderBand3.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text74_GetValue_End(StiComponent sender)
        {
            // Subtracts Text74_Sum2 from Text74_Sum1, matching the haber-minus-debe order of the
            // expression.
            return this.Text74.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text74_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text74_Sum2.GetValue(), typeof(decimal), true)));
        }

        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account line text is cuenta and NombreCuenta joined with " - ".
            e.Value = this.Text9.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.cuenta + " - " + this.sp_conAnalisisUnidad.NombreCuenta));
        }

        public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe total over the current account group (GroupHeaderBand3), so it resets for every
            // account within a unit.
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text71_GetValue_End(StiComponent sender)
        {
            // Formats the finished account debe sum after converting it to decimal.
            return this.Text71.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text71_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Haber total over the same account group as Text71, kept beside it so the two columns
            // cover the same rows.
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text72_GetValue_End(StiComponent sender)
        {
            // Formats the finished account haber sum.
            return this.Text72.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text72_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Saldo of the current row alone, not a running balance: haber 0 and debe 250 give
            // -250.
            e.Value = this.Text21.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.haber - this.sp_conAnalisisUnidad.debe));
        }

        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.cuenta, true);
        }

        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Line date, formatted by Text52's TextFormat.
            e.Value = this.Text52.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.fecha));
        }

        public void Text54__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Tag joins tipo, numero, linea and fecha with " @ ", each via ToString with the flag
            // false; any code splitting this tag must use the same separator and order.
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.tipo, false)
            + " @ "
            + this.ToString(sender, this.sp_conAnalisisUnidad.numero, false)
            + " @ "
            + this.ToString(sender, this.sp_conAnalisisUnidad.linea, false)
            + " @ "
            + this.ToString(sender, this.sp_conAnalisisUnidad.fecha, false);
        }

        public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {

            // Shows only numero; tipo, linea and fecha reach the component through its tag.
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.numero, true);

        }

        public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Document type description of the current row.
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.TipoComprobante, true);
        }

        public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.glosa_linea, true);
        }

        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.linea, true);
        }

        public void Datasp_conAnalisisCtaCte_debe__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe of the current row, formatted by this component's TextFormat.
            e.Value = this.Datasp_conAnalisisCtaCte_debe.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.debe));
        }

        public void Datasp_conAnalisisCtaCte_haber__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Haber of the current row, formatted the same way as the debe column.
            e.Value = this.Datasp_conAnalisisCtaCte_haber.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.haber));
        }

        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Another haber-minus-debe balance total, resolved later by Text33_GetValue_End.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text33_GetValue_End(StiComponent sender)
        {
            // Result is Text33_Sum1 minus Text33_Sum2; with 750 and 900 it prints -150.
            return this.Text33.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text33_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text33_Sum2.GetValue(), typeof(decimal), true)));
        }

        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe total over the whole business-unit group (GroupHeaderBand1), covering every
            // account in that unit.
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text31_GetValue_End(StiComponent sender)
        {
            // Formats the finished unit debe sum.
            return this.Text31.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text31_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Haber total over the same unit group as Text31.
            e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text32_GetValue_End(StiComponent sender)
        {
            // Formats the finished unit haber sum.
            return this.Text32.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text32_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unit name alone, without the uni_negocio code.
            e.Value = this.Text3.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.UnidadNegocio));
        }

        public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Even a fixed label passes through CheckExcelValue and the component's TextFormat.
            e.Value = this.Text19.TextFormat.Format(this.CheckExcelValue(sender, "Total"));
        }

        public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text79.TextFormat.Format(this.CheckExcelValue(sender, "Total unidad de Negocio"));
        }

        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Haber total scoped to the Datasp_conAnalisisCtaCte component rather than a group
            // band.
            e.Value = "#%#{Sum(Datasp_conAnalisisCtaCte,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text77_GetValue_End(StiComponent sender)
        {
            // Formats the finished Text77 haber sum.
            return this.Text77.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text77_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Balance expression for the row with the Text76 and Text77 sums.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text78_GetValue_End(StiComponent sender)
        {
            // Text78_Sum1 minus Text78_Sum2 gives the haber-minus-debe balance printed next to
            // those sums.
            return this.Text78.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text78_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text78_Sum2.GetValue(), typeof(decimal), true)));
        }

        public void Text76__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe counterpart of Text77, over the same Datasp_conAnalisisCtaCte scope.
            e.Value = "#%#{Sum(Datasp_conAnalisisCtaCte,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text76_GetValue_End(StiComponent sender)
        {
            // Formats the finished Text76 debe sum.
            return this.Text76.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text76_Sum.GetValue(), typeof(decimal), true)));
        }

        private void PorCuenta_Conditions(object sender, System.EventArgs e)
        {
            // Mirror of PorUnidad_Conditions: any Condicion other than 1 hides the account layout,
            // with the same cloned, side-less border, transparent brush and Enabled false, so only
            // Condicion 1 shows it.
            if (this.Condicion != 1)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;


            }
        }

        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The account-layout header repeats the parameter fields of the unit layout, so both
            // handler sets must be changed together for the header to match.
            e.Value = this.Text28.TextFormat.Format(this.CheckExcelValue(sender, this.FECINI));
        }

        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text29.TextFormat.Format(this.CheckExcelValue(sender, this.FECFIN));
        }

        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text30.TextFormat.Format(this.CheckExcelValue(sender, this.CTAINI));
        }

        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text38.TextFormat.Format(this.CheckExcelValue(sender, this.CTAFIN));
        }

        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Desde unidad";
        }

        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text40.TextFormat.Format(this.CheckExcelValue(sender, this.UNIDADINI));
        }

        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text41.TextFormat.Format(this.CheckExcelValue(sender, this.UNIDADFIN));
        }

        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }

        public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }

        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }

        public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Company name for the account-layout header, read from sp_Registro_Sel as in Text37.
            e.Value = this.ToString(sender, this.sp_Registro_Sel.nombre_fantasia, true);
        }

        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Today's date for the account-layout header.
            e.Value = this.Text46.TextFormat.Format(this.CheckExcelValue(sender, this.Today));
        }

        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Análisis por U. de Negocio\r\n";
        }

        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha";
        }

        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas";
        }

        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }

        public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }

        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Time for the account-layout header.
            e.Value = this.Text15.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }

        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Page N of M for the account layout, resolved after layout by Text48_GetValue_End.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        public string Text48_GetValue_End(StiComponent sender)
        {
            // Returns PageNofM once the total page count is known.
            return this.ToString(sender, this.PageNofM, true);
        }

        public void GroupHeaderBand2__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark for the outer account groups of the account layout.
            e.Value = this.ToString(this.sp_conAnalisisUnidad.cuenta) + " - " + this.ToString(this.sp_conAnalisisUnidad.NombreCuenta); ;
        }

        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Outer grouping key of the account layout is cuenta, the reverse of the unit layout's
            // nesting.
            e.Value = this.sp_conAnalisisUnidad.cuenta;
        }

        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account heading uses two spaces on each side of the dash, unlike the single spaces
            // in Text9.
            e.Value = this.Text47.TextFormat.Format(this.CheckExcelValue(sender, "CUENTA: " + this.sp_conAnalisisUnidad.cuenta + "  -  " + this.sp_conAnalisisUnidad.NombreCuenta));
        }

        public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocio\r\n";
        }

        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void GroupHeaderBand4__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark for the unit groups nested inside each account.
            e.Value = this.ToString(this.sp_conAnalisisUnidad.uni_negocio) + " - " + this.ToString(this.sp_conAnalisisUnidad.UnidadNegocio); ;
        }

        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Inner grouping key, uni_negocio, for the account layout.
            e.Value = this.sp_conAnalisisUnidad.uni_negocio;
        }

        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Haber total over the inner unit group (GroupHeaderBand4), so it restarts for each
            // unit under an account.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text11_GetValue_End(StiComponent sender)
        {
            // Formats the finished unit-within-account haber sum.
            return this.Text11.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text11_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Balance expression for the unit-within-account totals.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text12_GetValue_End(StiComponent sender)
        {
            // Text12_Sum1 minus Text12_Sum2, the same haber-minus-debe order as the expression;
            // 300 and 120 give 180.
            return this.Text12.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text12_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text12_Sum2.GetValue(), typeof(decimal), true)));
        }

        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unit code and name joined with " - " for the inner group heading.
            e.Value = this.Text16.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.uni_negocio + " - " + this.sp_conAnalisisUnidad.UnidadNegocio));
        }

        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe total over the same GroupHeaderBand4 scope as Text11.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text10_GetValue_End(StiComponent sender)
        {
            // Formats the finished unit-within-account debe sum.
            return this.Text10.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text10_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text57.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.fecha));
        }

        public void Text58__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // This layout's tag carries only tipo and numero joined with " - ", a shorter form
            // than the " @ " tag of Text54.
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.tipo, false) + " - " + this.ToString(sender, this.sp_conAnalisisUnidad.numero, false);
        }

        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows numero; tipo is reached only through the tag.
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.numero, true);
        }

        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.TipoComprobante, true);
        }

        public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.glosa_linea, true);
        }

        public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text62.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.haber));
        }

        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.linea, true);
        }

        public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-row saldo for the account layout, again haber minus debe of the current row
            // only.
            e.Value = this.Text64.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.haber - this.sp_conAnalisisUnidad.debe));
        }

        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unit code per detail row, needed in this layout because units are the inner level.
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.uni_negocio, true);
        }

        public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unit name per detail row, printed beside the code from Text65.
            e.Value = this.ToString(sender, this.sp_conAnalisisUnidad.UnidadNegocio, true);
        }

        public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text61.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisUnidad.debe));
        }

        public void Text69__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Label for the per-account totals of the account layout.
            e.Value = this.Text69.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }

        public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Haber total over the outer account group (GroupHeaderBand2), covering all units
            // under that account.
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conAnalisisUnidad.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text67_GetValue_End(StiComponent sender)
        {
            // Formats the finished account haber sum.
            return this.Text67.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text67_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text68__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Balance expression for the per-account total row, in the same haber-minus-debe order
            // as the other balance totals.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
            e.StoreToPrinted = true;
        }
    }
}
