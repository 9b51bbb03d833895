/*
 * Computes the runtime values of a Stimulsoft report that lists current-account movements from
 * sp_conAnalisisCtaCte, with company details from sp_Registro_Sel in the page header. Each detail
 * row prints its date, number, entry type, gloss, debit, credit, due date and document columns. A
 * running balance is kept in the report field Saldoenlinea: Text302 reads it, Text302_AfterPrint
 * advances it and GroupFooterBand22 resets it. Group and report totals are first emitted as "#%#"
 * expressions and then filled in by the matching _GetValue_End methods, which read the engine's
 * Sum aggregates. Two condition handlers disable components, and several cells carry tags built
 * from the row's keys joined by " @ ".
 */
#region Using directives

using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Components.TextFormats;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Events;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;

#endregion

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region Dynamic text variables handlers
        /// <summary>
        /// Maps the numeric tipo to a one-letter code through Switch, which takes the first
        /// condition that holds, so tipo 2 gives "E". A tipo outside 1 to 3 matches none of the
        /// pairs.
        /// </summary>
        public void Text297__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(sp_conAnalisisCtaCte.tipo == 1, "I", sp_conAnalisisCtaCte.tipo == 2, "E", sp_conAnalisisCtaCte.tipo == 3, "T"), true);
        }
        public void Text298__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.glosa_linea, true);
        }
        public void Text299__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.linea, true);
        }
        /// <summary>
        /// Debit and credit go through CheckExcelValue and are then formatted by the component's
        /// own TextFormat, so number formatting is set on the component and not in this code.
        /// </summary>
        public void Text300__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text300.TextFormat.Format((base.CheckExcelValue(sender, sp_conAnalisisCtaCte.debe))); }
        public void Text301__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text301.TextFormat.Format((base.CheckExcelValue(sender, sp_conAnalisisCtaCte.haber))); }
        /// <summary>
        /// Shows the balance including the current row without changing Saldoenlinea. With
        /// Saldoenlinea at 100, debe 50 and haber 20, the cell shows 130.
        /// </summary>
        public void Text302__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text302.TextFormat.Format((base.CheckExcelValue(sender, (this.Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber))))); }
        /// <summary>
        /// Stores the row's movement only after the cell has printed, so in the example above the
        /// next row starts from 130. The reading in GetValue and the writing here together keep the
        /// shown balance and the stored balance in step.
        /// </summary>
        public void Text302_AfterPrint(object sender, EventArgs e) { this.Saldoenlinea += sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber; } 
        /// <summary>
        /// Builds a tag of the form "OPENDOC @ sistema @ ctacte @ tipo_docto @ num_docto", with
        /// ToString called with false, unlike the displayed values. Text304, Text123 and Text124
        /// build the identical string, so any change to its layout has to be made in all four.
        /// </summary>
        public void Text303__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = string.Concat("OPENDOC @ ", ToString(sender, sp_conAnalisisCtaCte.sistema, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.ctacte, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.num_docto, false));
        }
        public void Text303__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tipo_docto, true);
        }
        /// <summary>
        /// The type cell and the number cell both show tooltipdoc as their tooltip.
        /// </summary>
        public void Text303__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        public void Text304__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = string.Concat("OPENDOC @ ", ToString(sender, sp_conAnalisisCtaCte.sistema, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.ctacte, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.num_docto, false));
        }
        public void Text304__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.num_docto, true);
        }
        public void Text304__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        /// <summary>
        /// Runs for each printed row. vencimiento is converted to DateTime and compared with the
        /// fixed sentinel date in the condition. On a match the cell gets red text, a transparent
        /// background, an Arial 8 font and no border, and it is then disabled for that row.
        /// </summary>
        private void Text305_Conditions(object sender, System.EventArgs e)
        {
            if ((((System.DateTime)(object)StiReport.ChangeType(sp_conAnalisisCtaCte.vencimiento, typeof(System.DateTime), true)) == new System.DateTime(1900, 1, 1, 0, 0, 0, 0)))
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = (new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red));
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = (new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent));
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        public void Text305__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The due date goes through CheckExcelValue and the component's TextFormat, like the
            // amount cells.
            e.Value = this.Text305.TextFormat.Format(base.CheckExcelValue(sender, sp_conAnalisisCtaCte.vencimiento));
        }

        public void Text326__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text326.TextFormat.Format((base.CheckExcelValue(sender, sp_conAnalisisCtaCte.descripcion))); }
        /// <summary>
        /// Sets the running balance back to zero after each GroupFooterBand22 footer, so the
        /// Text302 balance restarts for the next group. Without it the balance would carry over
        /// from one group into the next.
        /// </summary>
        public void GroupFooterBand22_AfterPrint(object sender, EventArgs e) { this.Saldoenlinea = 0; }
        public void Text309__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text309.TextFormat.Format((base.CheckExcelValue(sender, "Total Cuenta"))); }
        public void Text306__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The "#%#" text is a placeholder kept on the printed component (StoreToPrinted). The
            // value shown comes from Text306_GetValue_End once the sum over GroupHeaderBand23 is
            // complete. Every "#%#" value below pairs with its _GetValue_End method in the same
            // way.
            e.Value = "#%#{Sum(GroupHeaderBand23,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Reads the accumulated debit from Text306_Sum, converts it to decimal with ChangeType and
        /// formats it with the component's TextFormat.
        /// </summary>
        public string Text306_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) { return this.Text306.TextFormat.Format((base.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text306_Sum.GetValue(), typeof(decimal), true)))); }
        public void Text307__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand23,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Same conversion for the credit total, read from Text307_Sum.
        /// </summary>
        public string Text307_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) { return this.Text307.TextFormat.Format((base.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text307_Sum.GetValue(), typeof(decimal), true)))); }
        public void Text308__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This expression names no group band. The printed value comes from the two aggregates
            // Text308_Sum1 and Text308_Sum2, which are read in Text308_GetValue_End.
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        public string Text308_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Subtracts the credit sum from the debit sum and takes the absolute value, so the
            // sign is dropped: debit 500 with credit 700 gives 200, and debit 700 with credit 500
            // also gives 200.
            return this.Text308.TextFormat.Format((base.CheckExcelValue(sender, (System.Math.Abs(((decimal)StiReport.ChangeType(Text308_Sum1.GetValue(), typeof(decimal), true)) - ((decimal)StiReport.ChangeType(Text308_Sum2.GetValue(), typeof(decimal), true)))))));
        }
        /// <summary>
        /// The label is "Total " followed by the value of identificadorEmp.
        /// </summary>
        public void Text310__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text310.TextFormat.Format((base.CheckExcelValue(sender, ("Total " + identificadorEmp)))); }
        public void Text311__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same debit and credit totals as Text306 and Text307, but taken over
            // GroupHeaderBand22.
            e.Value = "#%#{Sum(GroupHeaderBand22,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Text311_Sum holds the debit total for GroupHeaderBand22, converted and formatted as in
        /// Text306_GetValue_End.
        /// </summary>
        public string Text311_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) { return this.Text311.TextFormat.Format((base.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text311_Sum.GetValue(), typeof(decimal), true)))); }
        public void Text312__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand22,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Credit total for GroupHeaderBand22, read from Text312_Sum.
        /// </summary>
        public string Text312_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) { return this.Text312.TextFormat.Format((base.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text312_Sum.GetValue(), typeof(decimal), true)))); }
        public void Text313__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;
        }
        public string Text313_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same absolute difference as Text308_GetValue_End, taken from Text313_Sum1 and
            // Text313_Sum2.
            return this.Text313.TextFormat.Format((base.CheckExcelValue(sender, (System.Math.Abs(((decimal)StiReport.ChangeType(Text313_Sum1.GetValue(), typeof(decimal), true)) - ((decimal)StiReport.ChangeType(Text313_Sum2.GetValue(), typeof(decimal), true)))))));
        }

        /// <summary>
        /// Totals for GroupHeaderBand26 follow, built in the same way as the GroupHeaderBand23 and
        /// GroupHeaderBand22 totals above.
        /// </summary>
        public void Text320__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text320.TextFormat.Format((base.CheckExcelValue(sender, "Total Unidad de Negocios"))); }
        public void Text321__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            e.Value = "#%#{Sum(GroupHeaderBand26,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Debit total for GroupHeaderBand26, read from Text321_Sum.
        /// </summary>
        public string Text321_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) { return this.Text321.TextFormat.Format((base.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text321_Sum.GetValue(), typeof(decimal), true)))); }
        public void Text322__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            e.Value = "#%#{Sum(GroupHeaderBand26,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Credit total for GroupHeaderBand26, read from Text322_Sum.
        /// </summary>
        public string Text322_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) { return this.Text322.TextFormat.Format((base.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text322_Sum.GetValue(), typeof(decimal), true)))); }
        public void Text324__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            // Unlike Text308 and Text313, this expression names GroupHeaderBand26 in both sums.
            e.Value = "#%#{ Abs( Sum(GroupHeaderBand26, sp_conAnalisisCtaCte.debe)-Sum(GroupHeaderBand26, sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        public string Text324_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // The absolute difference of Text324_Sum1 and Text324_Sum2, so again only the size of
            // the balance is shown.
            return this.Text324.TextFormat.Format((base.CheckExcelValue(sender, (System.Math.Abs(((decimal)StiReport.ChangeType(Text324_Sum1.GetValue(), typeof(decimal), true)) - ((decimal)StiReport.ChangeType(Text324_Sum2.GetValue(), typeof(decimal), true)))))));
        }
        public void Text314__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text314.TextFormat.Format((base.CheckExcelValue(sender, "Total Informe"))); }
        public void Text315__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            // Report-wide totals follow: these Sum expressions take no band argument.
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Debit total over the whole report, read from Text315_Sum.
        /// </summary>
        public string Text315_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) { return this.Text315.TextFormat.Format((base.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text315_Sum.GetValue(), typeof(decimal), true)))); }
        public void Text316__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Credit total over the whole report, read from Text316_Sum.
        /// </summary>
        public string Text316_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) { return this.Text316.TextFormat.Format((base.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text316_Sum.GetValue(), typeof(decimal), true)))); }
        public void Text317__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber))}";
            e.StoreToPrinted = true;
        }
        public string Text317_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same absolute difference, taken from Text317_Sum1 and Text317_Sum2.
            return this.Text317.TextFormat.Format((base.CheckExcelValue(sender, (System.Math.Abs(((decimal)StiReport.ChangeType(Text317_Sum1.GetValue(), typeof(decimal), true)) - ((decimal)StiReport.ChangeType(Text317_Sum2.GetValue(), typeof(decimal), true)))))));
        }
        /// <summary>
        /// When Condicion is anything other than 2, the Por_Cuenta component is made transparent,
        /// loses its border and is disabled, so it prints only when Condicion equals 2.
        /// </summary>
        private void Por_Cuenta_Conditions(object sender, System.EventArgs e)
        {
            if ((Condicion != 2))
            {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = (new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }
        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, titulo, true);
        }
        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Header line: "FECHA:" with FECINI and FECFIN in dd.MM.yyyy form, joined by "  al ",
            // then identificadorEmp with RUTINI and RUTFIN joined by " Hasta ".
            e.Value = (this.Text5.TextFormat.Format((base.CheckExcelValue(sender, (((((("FECHA:" + base.Format("{0:dd.MM.yyyy}", FECINI)) 
            + "  al ") 
            + base.Format("{0:dd.MM.yyyy}", FECFIN)) 
            + ("    " + identificadorEmp)) 
            + (": " + RUTINI)) 
            + " Hasta ") 
            + RUTFIN))));
        }

        /// <summary>
        /// Second header line: the account range CTAINI to CTAFIN, followed by descunineg after "
        /// U.NEGOCIOS: ".
        /// </summary>
        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text6.TextFormat.Format((base.CheckExcelValue(sender, ((((("CUENTAS: " + CTAINI) + " hasta  ") + CTAFIN) + "   U.NEGOCIOS: ") + descunineg)))); }
        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.empresa, true);
        }
        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // rutemp is formatted with N0, which groups thousands and drops decimals. For example,
            // 1234567 becomes "1,234,567" in a culture that uses commas. digemp follows after " -
            // ".
            e.Value = (((((ToString(sender, identificadorEmp, true) + ": ") 
            + ToString(sender, base.Format("{0:N0}", sp_Registro_Sel.rutemp), true)) 
            + " - ") 
            + ToString(sender, sp_Registro_Sel.digemp, true)));
        }

        public void Text35__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Address line made of diremp, Comuna and ciudad, joined by " - ".
            e.Value = (((((ToString(sender, sp_Registro_Sel.diremp, true) 
            + " - ") 
            + ToString(sender, sp_Registro_Sel.Comuna, true)) 
            + " - ") 
            + ToString(sender, sp_Registro_Sel.ciudad, true)));
        }

        public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.giremp, true);
        }
        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ("Teléfono:" + ToString(sender, sp_Registro_Sel.fonemp1, true));
        }

        /// <summary>
        /// The issue time is taken from the report's Time property, and Text155 supplies the
        /// "Emitido el" label beside it.
        /// </summary>
        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text65.TextFormat.Format((base.CheckExcelValue(sender, base.Time))); }
        public void Text155__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text155.TextFormat.Format((base.CheckExcelValue(sender, "Emitido el"))); }
        public void Text154__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
            // The total page count is known only after all pages have been rendered, so the
            // "Página n de m" text is resolved later in Text154_GetValue_End.
            e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }
        public string Text154_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) { return this.Text154.TextFormat.Format((base.CheckExcelValue(sender, ("Página " + base.PageNumber) + (" de " + base.TotalPageCount)))); }
        /// <summary>
        /// Returns cuenta as the grouping key of GroupHeaderBand3.
        /// </summary>
        public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.cuenta;
        }
        public void Text102__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:";
        }
        public void Text103__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text103.TextFormat.Format((base.CheckExcelValue(sender, sp_conAnalisisCtaCte.cuenta))); }
        public void Text104__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true);
        }
        /// <summary>
        /// Returns ctacte as the grouping key of GroupHeaderBand4.
        /// </summary>
        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.ctacte;
        }
        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = (ToString(sender, identificadorEmp, true) + ":");
        }

        /// <summary>
        /// Shows ctacte and digcte joined by a hyphen.
        /// </summary>
        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text58.TextFormat.Format((base.CheckExcelValue(sender, string.Concat(sp_conAnalisisCtaCte.ctacte, "-", sp_conAnalisisCtaCte.digcte)))); }
        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.nomcte, true);
        }
        /// <summary>
        /// tipo_docto and num_docto are the grouping keys of GroupHeaderBand7 and GroupHeaderBand8.
        /// </summary>
        public void GroupHeaderBand7__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.tipo_docto;
        }
        public void GroupHeaderBand8__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.num_docto;
        }
        /// <summary>
        /// Column heading constants follow. Values that end in "\r\n" carry a trailing line break,
        /// so those headings take up an extra line.
        /// </summary>
        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número";
        }
        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha\r\n";
        }
        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "T";
        }
        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }
        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }
        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }
        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
        }
        public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Venc.\r\n";
        }
        public void Text92__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número\r\n";
        }
        public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }
        public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }
        public void Text95__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, identificadorEmp, true);
        }
        public void Text117__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text117.TextFormat.Format((base.CheckExcelValue(sender, sp_conAnalisisCtaCte.fecha))); }
        /// <summary>
        /// This tag has no OPENDOC prefix: it holds tipo, numero, linea and fecha joined by " @ ",
        /// each converted with ToString(..., false).
        /// </summary>
        public void Text118__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = string.Concat(ToString(sender, sp_conAnalisisCtaCte.tipo, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.numero, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.linea, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.fecha, false));
        }
        public void Text118__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.numero, true);
        }
        public void Text119__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same Switch mapping as Text297, applied in this detail band.
            e.Value = ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(sp_conAnalisisCtaCte.tipo == 1, "I", sp_conAnalisisCtaCte.tipo == 2, "E", sp_conAnalisisCtaCte.tipo == 3, "T"), true);
        }
        public void Text120__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.glosa_linea, true);
        }
        /// <summary>
        /// Debit and credit for this band, formatted in the same way as Text300 and Text301.
        /// </summary>
        public void Text121__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text121.TextFormat.Format((base.CheckExcelValue(sender, sp_conAnalisisCtaCte.debe))); }
        public void Text122__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) { e.Value = this.Text122.TextFormat.Format((base.CheckExcelValue(sender, sp_conAnalisisCtaCte.haber))); }
        /// <summary>
        /// Same OPENDOC tag as Text303, and Text124 repeats it for the number cell.
        /// </summary>
        public void Text123__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = string.Concat("OPENDOC @ ", ToString(sender, sp_conAnalisisCtaCte.sistema, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.ctacte, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.num_docto, false));
        }
        public void Text123__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tipo_docto, true);
        }
        /// <summary>
        /// Tooltip from tooltipdoc, matching Text303 and Text304.
        /// </summary>
        public void Text123__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        public void Text124__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = string.Concat("OPENDOC @ ", ToString(sender, sp_conAnalisisCtaCte.sistema, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.ctacte, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false), " @ ", ToString(sender, sp_conAnalisisCtaCte.num_docto, false));
        }
        public void Text124__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.num_docto, true);
        }
        public void Text124__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        #endregion
    }
}
