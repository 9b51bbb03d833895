/*
 * Supplies the event handlers for a Stimulsoft account-analysis report, one partial of the Report
 * class, serving two alternative page layouts. The field Condicion selects which one renders:
 * PorCuentaVertical_Conditions disables its component unless Condicion is 0, and
 * PorRutVertical_Conditions disables its component unless Condicion is 1. Most handlers read the
 * current row of sp_conAnalisisCtaCte or the company row sp_Registro_Sel and format it for one
 * text cell. The group bands nest cuenta, ctacte, tipo_docto and num_docto. A running balance in
 * Saldoenlinea depends on Text232's value being read before its AfterPrint runs, and the two group
 * footers reset it. Totals and page numbers use deferred placeholders that are resolved at the end
 * of rendering by the matching _GetValue_End methods.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Data;
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {

        
        /// <summary>
        /// The handlers below read component fields such as Text180, Text234_Sum1 and Text250_Sum,
        /// so InitializeComponent must run before rendering starts.
        /// </summary>
        public Report()
        {
            this.InitializeComponent();
        }

        #region PCL.PDF.Events

        /// <summary>
        /// Condition handler for the PorCuentaVertical component, which is the layout kept only
        /// when Condicion is 0; PorRutVertical_Conditions further down is its mirror for Condicion
        /// 1. If Condicion is any other value, both components are disabled.
        /// </summary>
        private void PorCuentaVertical_Conditions(object sender, EventArgs e)
        {
      // With any Condicion other than 0, the component is made transparent and borderless and then
      // disabled. The border is cloned before its Side is set to none, so the change goes to a
      // fresh copy and not to the instance the component held before.
      if (Condicion != 0)
      {
        ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
        ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
        ((IStiBorder)sender).Border.Side = (StiBorderSides)0;
        ((StiComponent)sender).Enabled = false;
      }
        }

        public void Text184__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins the company address, Comuna and ciudad with " - " into one header line. Text96
            // builds the same line for the other layout.
            e.Value = this.ToString(sender, sp_Registro_Sel.diremp, true) + " - " + this.ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + this.ToString(sender, sp_Registro_Sel.ciudad, true);
        }

        public void Text185__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text186__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Teléfono:" + this.ToString(sender, sp_Registro_Sel.fonemp1, true);
        }

        public void Text179__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.titulo, true);
        }

        public void Text180__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The date range is formatted as dd.MM.yyyy and followed by the identificadorEmp label
            // and the RUTINI to RUTFIN range. CheckExcelValue wraps the whole string before
            // TextFormat applies the cell's format.
            e.Value = this.Text180.TextFormat.Format(this.CheckExcelValue(sender, ("FECHA:" + this.Format("{0:dd.MM.yyyy}", this.FECINI) + "  al " + this.Format("{0:dd.MM.yyyy}", this.FECFIN) + "    " + identificadorEmp + ": " + this.RUTINI + " Hasta " + this.RUTFIN)));
        }

        public void Text181__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text181.TextFormat.Format(this.CheckExcelValue(sender, ("CUENTAS: " + this.CTAINI + " hasta  " + this.CTAFIN + "   U.NEGOCIOS: " + this.descunineg)));
        }

        public void Text183__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // N0 prints rutemp with group separators and no decimals. For example, 12345678
            // becomes "12,345,678" under an en-US culture, and the separator follows the current
            // culture. The digemp check value is added after " - ".
            e.Value = this.ToString(sender, identificadorEmp, true) + ": " + this.ToString(sender, this.Format("{0:N0}", sp_Registro_Sel.rutemp), true) + " - " + this.ToString(sender, sp_Registro_Sel.digemp, true);
        }

        public void Text199__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.empresa, true);
        }

        public void Text187__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text187.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }

        public void Text188__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text188.TextFormat.Format(this.CheckExcelValue(sender, "Emitido el"));
        }

        public void Text189__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The #%# prefix, together with StoreToPrinted, leaves the page tokens unresolved
            // while the page is laid out. Text189_GetValue_End then writes the final text once
            // TotalPageCount is known.
            e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }

        public string Text189_GetValue_End(StiComponent sender)
        {
            // Called after rendering, when PageNumber and TotalPageCount hold their final values.
            // On page 2 of 5 the result is "Página 2 de 5".
            return this.Text189.TextFormat.Format(this.CheckExcelValue(sender, "Página " + this.PageNumber + " de " + this.TotalPageCount));
        }

        public void GroupHeaderBand13__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Outermost group condition: a new GroupHeaderBand13 group starts whenever cuenta
            // changes. GroupFooterBand13_AfterPrint resets the running balance at the end of each
            // such group.
            e.Value = sp_conAnalisisCtaCte.cuenta;
        }

        public void Text190__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:";
        }

        public void Text191__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text191.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.cuenta));
        }

        public void Text192__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        public void GroupHeaderBand14__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Second-level group keyed on ctacte, nested inside the cuenta group. Text194 shows
            // the key together with digcte, joined by a hyphen.
            e.Value = sp_conAnalisisCtaCte.ctacte;
        }

        public void Text193__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, identificadorEmp, true) + ":";
        }

        public void Text194__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text194.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.ctacte + "-" + sp_conAnalisisCtaCte.digcte));
        }

        public void Text195__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.nomcte, true);
        }

        public void GroupHeaderBand15__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Third-level group keyed on tipo_docto. Its footer (GroupFooterBand15) also resets
            // Saldoenlinea, so the running balance restarts for every document type.
            e.Value = sp_conAnalisisCtaCte.tipo_docto;
        }

        public void GroupHeaderBand16__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Innermost group keyed on num_docto. The Sum(GroupHeaderBand16, ...) totals below
            // aggregate over this group.
            e.Value = sp_conAnalisisCtaCte.num_docto;
        }

        public void Text196__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha\r\n";
        }

        public void Text197__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "T";
        }

        public void Text198__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, identificadorEmp, true);
        }

        public void Text182__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número";
        }

        public void Text200__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }

        public void Text201__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
        }

        public void Text202__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text207__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void Text208__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Venc.\r\n";
        }

        public void Text209__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número\r\n";
        }

        public void Text214__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }

        public void Text215__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text216__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text216.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.fecha));
        }

        public void Text217__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The tag joins tipo, numero, linea and fecha with " @ " separators and no prefix, and
            // uses ToString with false. This makes it a different format from the OPENDOC tags on
            // Text228, Text229 and Text232.
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tipo, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.numero, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.linea, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.fecha, false);
        }

        public void Text217__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,  sp_conAnalisisCtaCte.numero, true);
        }

        public void Text218__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Switch takes condition/value pairs and returns the value for the first condition
            // that is true. So tipo 1 shows "I", 2 shows "E" and 3 shows "T", and any other tipo
            // matches none of the three pairs.
            e.Value = this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(new object[6] { (object) (sp_conAnalisisCtaCte.tipo == 1), (object) "I", (object) (sp_conAnalisisCtaCte.tipo == 2), (object) "E", (object) (sp_conAnalisisCtaCte.tipo == 3), (object) "T" }), true);
        }

        public void Text225__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.linea, true);
        }

        public void Text227__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.ctacte, true) + "-" + this.ToString(sender, sp_conAnalisisCtaCte.digcte, true);
        }

        public void Text220__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text220.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.debe));
        }

        public void Text221__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text221.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.haber));
        }

        public void Text228__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Builds the tag "OPENDOC @ sistema @ ctacte @ tipo_docto @ num_docto". Text229 and
            // Text232 build the identical string, so all three cells on a row carry the same tag.
            e.Value = "OPENDOC @ " + this.ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Text228__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, true);
        }

        public void Text228__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The tooltip is taken straight from the row's tooltipdoc column. Text229 uses the
            // same column.
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }

        public void Text229__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = "OPENDOC @ " + this.ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Text229__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.num_docto, true);
        }

        public void Text229__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }

        private void Text230_Conditions(object sender, EventArgs e)
        {
            // Converts vencimiento to DateTime and compares it with midnight on 1 January 1900.
            // When they match, the cell is recoloured red, set to Arial 8 with no border, and then
            // disabled, so no due date appears for that row.
            if ((System.DateTime)StiReport.ChangeType(sp_conAnalisisCtaCte.vencimiento, typeof(System.DateTime), true) == new System.DateTime(1900, 1, 1, 0, 0, 0, 0))
            {
                ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                // Permission mask 511 is passed to ApplyFont unchanged, together with the Arial 8
                // font.
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), (StiConditionPermissions)511);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = (StiBorderSides)0;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text230__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text230.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.vencimiento));
        }

        public void Text232__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = "OPENDOC @ " + this.ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Text232__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the balance including the current row without changing it yet: Saldoenlinea
            // plus (debe minus haber). For example, if Saldoenlinea is 0 and the row has debe 100
            // and haber 30, the cell shows 70.
            e.Value = this.Text232.TextFormat.Format(this.CheckExcelValue(sender, Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber)));
        }

        public void Text232_AfterPrint(object sender, EventArgs e)
        {
            // Commits the same delta only after the cell has printed. In the example, Saldoenlinea
            // becomes 70, so a next row with debe 0 and haber 50 shows 20. If this ran before
            // Text232__GetValue, the delta would be counted twice.
            Saldoenlinea += sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber;
        }

        public void Text138__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.glosa_linea, true);
        }

        public void GroupFooterBand13_AfterPrint(object sender, EventArgs e)
        {
            // Resets the running balance after each cuenta group footer prints, so the next
            // account's rows start from 0.
            Saldoenlinea = 0;
        }

        public void Text233__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text233.TextFormat.Format(this.CheckExcelValue(sender, "Total " + identificadorEmp));
        }

        public void Text234__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Deferred total of the absolute difference between the debe and haber sums. The Abs
            // drops the sign, so debe 500 and haber 800 print as 300, the same as debe 800 and
            // haber 500.
            e.Value = "#%#{Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber)  )}";
            e.StoreToPrinted = true;
        }

        public string Text234_GetValue_End(StiComponent sender)
        {
            // Reads the two aggregate services, converts each to decimal, subtracts Sum2 from Sum1
            // and takes the absolute value before formatting. The pairs Text256 and Text252 use
            // the same pattern with their own Sum1/Sum2 fields.
            return this.Text234.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text234_Sum1).GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text234_Sum2).GetValue(), typeof(decimal), true))));
        }

        public void Text237__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Totals haber over the GroupHeaderBand15 (tipo_docto) group. The result is filled in
            // by Text237_GetValue_End when rendering finishes.
            e.Value = "#%#{Sum(GroupHeaderBand15,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text237_GetValue_End(StiComponent sender)
        {
            // The aggregate value is converted to decimal before formatting, so the cell's
            // TextFormat receives a numeric value rather than the raw aggregate object.
            return this.Text237.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text237_Sum).GetValue(), typeof(decimal), true)));
        }

        public void Text243__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand15,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text243_GetValue_End(StiComponent sender)
        {
            return this.Text243.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text243_Sum).GetValue(), typeof(decimal), true)));
        }

        public void GroupFooterBand15_AfterPrint(object sender, EventArgs e)
        {
            // A second reset point for the running balance, placed after each tipo_docto group
            // footer prints.
            Saldoenlinea = 0;
        }

        public void Text245__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text245.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }

        public void Text247__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Text247 and Text249 sum debe and haber over the GroupHeaderBand16 (num_docto) group
            // and sit beside the "Total Cuenta" label from Text245.
            e.Value = "#%#{Sum(GroupHeaderBand16,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text247_GetValue_End(StiComponent sender)
        {
            return this.Text247.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text247_Sum).GetValue(), typeof(decimal), true)));
        }

        public void Text249__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand16,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text249_GetValue_End(StiComponent sender)
        {
            return this.Text249.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text249_Sum).GetValue(), typeof(decimal), true)));
        }

        public void Text256__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same absolute-difference pattern as Text234, resolved by Text256_GetValue_End from
            // Text256_Sum1 and Text256_Sum2.
            e.Value = "#%#{Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber)  )}";
            e.StoreToPrinted = true;
        }

        public string Text256_GetValue_End(StiComponent sender)
        {
            return this.Text256.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text256_Sum1).GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text256_Sum2).GetValue(), typeof(decimal), true))));
        }

        public void Text257__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text257.TextFormat.Format(this.CheckExcelValue(sender, "Total Informe"));
        }

        public void Text250__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Sum with no band argument. Text250 and Text251, with the "Total Informe" label from
            // Text257, form the closing totals for debe and haber.
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text250_GetValue_End(StiComponent sender)
        {
            return this.Text250.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text250_Sum).GetValue(), typeof(decimal), true)));
        }

        public void Text251__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text251_GetValue_End(StiComponent sender)
        {
            return this.Text251.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text251_Sum).GetValue(), typeof(decimal), true)));
        }

        public void Text252__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Third copy of the absolute-difference total, paired with Text250 and Text251 and
            // resolved in Text252_GetValue_End.
            e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;
        }

        public string Text252_GetValue_End(StiComponent sender)
        {
            return this.Text252.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text252_Sum1).GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text252_Sum2).GetValue(), typeof(decimal), true))));
        }

        private void PorRutVertical_Conditions(object sender, EventArgs e)
        {
      // Mirror of PorCuentaVertical_Conditions: the component is cleared and disabled unless
      // Condicion is exactly 1.
      if (Condicion != 1)
      {
        ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);        
        ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
        ((IStiBorder)sender).Border.Side = (StiBorderSides)0;
        ((StiComponent)sender).Enabled = false;
      }
        }

        /// <summary>
        /// The handlers from here on repeat the PorCuentaVertical header cells (title, company,
        /// identifier, address, business line, phone, ranges, timestamp and page count) for the
        /// PorRutVertical layout.
        /// </summary>
        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.titulo, true);
        }

        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.empresa, true);
        }

        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Identical to Text183: the N0 formatting of rutemp, followed by " - " and digemp.
            e.Value = this.ToString(sender, identificadorEmp, true) + ": " + this.ToString(sender, this.Format("{0:N0}", sp_Registro_Sel.rutemp), true) + " - " + this.ToString(sender, sp_Registro_Sel.digemp, true);
        }

        public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.diremp, true) + " - " + this.ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + this.ToString(sender, sp_Registro_Sel.ciudad, true);
        }

        public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Differs from Text186 only in the extra spaces after "Teléfono:".
            e.Value = "Teléfono:    " + this.ToString(sender, sp_Registro_Sel.fonemp1, true);
        }

        public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text73.TextFormat.Format(this.CheckExcelValue(sender, ("FECHA:" + this.Format("{0:dd.MM.yyyy}", this.FECINI) + "  al " + this.Format("{0:dd.MM.yyyy}", this.FECFIN) + "    " + identificadorEmp + ": " + this.RUTINI + " Hasta " + this.RUTFIN)));
        }

        public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text80.TextFormat.Format(this.CheckExcelValue(sender, ("CUENTAS: " + this.CTAINI + " hasta  " + this.CTAFIN + "   U.NEGOCIOS: " + this.descunineg)));
        }

        public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text99.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }

        public void Text100__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text100.TextFormat.Format(this.CheckExcelValue(sender, "Emitido el"));
        }

        public void Text101__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same deferred page-count placeholder as Text189, resolved by Text101_GetValue_End.
            e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }

        public string Text101_GetValue_End(StiComponent sender)
        {
            return this.Text101.TextFormat.Format(this.CheckExcelValue(sender, "Página " + this.PageNumber + " de " + this.TotalPageCount));
        }

        public void GroupHeaderBand9__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // In this layout the outer group is keyed on ctacte instead of cuenta.
            e.Value = sp_conAnalisisCtaCte.ctacte;
        }

        public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The identificadorEmp label is followed by a colon, matching Text193 in the other
            // layout.
            e.Value = this.ToString(sender, identificadorEmp, true) + ":";
        }
        #endregion
    }
}
