/*
 * Supplies the event handlers of a Stimulsoft report that lists current-account movements from
 * sp_conAnalisisCtaCte, with company heading data taken from sp_Registro_Sel. Each *_GetValue
 * handler returns the text of one component. Handlers that emit a "#%#" expression with
 * StoreToPrinted set are paired with a *_GetValue_End method, which formats the final total once
 * the summed values exist. A running balance is shared through the Saldoenlinea field: detail
 * cells show it plus the row's debe minus haber, their AfterPrint handlers add that difference,
 * and several group header and footer AfterPrint handlers set it back to zero. Condition handlers
 * disable a component when the due date equals a fixed value or when Condicion is not 3.
 */
namespace Reports
{
    using System;
    using System.Data;
    using Stimulsoft.Controls;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Print;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Styles;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Chart;
    using Reports;
    using System.Drawing;



public partial class Report : Stimulsoft.Report.StiReport
{

        /// <summary>
        /// Runs the same test with the same effect as
        /// Datasp_conAnalisisCtaCte_vencimiento_Conditions, so the two due-date cells behave alike;
        /// a change to this rule should be made in both.
        /// </summary>
        private void Text125_Conditions(object sender, EventArgs e)
        {
                // vencimiento is converted to DateTime and compared with one exact value that has
                // a zero time part; a value on the same day with any non-zero time does not match
                // and leaves the component unchanged.
                if (((System.DateTime)StiReport.ChangeType(sp_conAnalisisCtaCte.vencimiento, typeof(System.DateTime), true)) == new System.DateTime(1900, 1, 1, 0, 0, 0, 0))
                    {
                        ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                        ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                        // Colour, font and border are set, but the branch ends with Enabled false,
                        // so the component is not rendered for this row. The border is cloned
                        // before its Side is changed so that the change applies only to this
                        // component's own Border object.
                        StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                        ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                        ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                        ((StiComponent)sender).Enabled = false;
                    }
        }

        /// <summary>
        /// The date pattern comes from Text125's TextFormat, not from this handler.
        /// </summary>
        public void Text125__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = this.Text125.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.vencimiento));
        }

        public void Text126__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.linea, true);
        }

        public void Text127__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                    // Builds the tag as the literal OPENDOC followed by sistema, ctacte,
                    // tipo_docto and num_docto, joined by " @ ". For example, sistema S, ctacte
                    // 1234, tipo_docto T1 and num_docto 55 give "OPENDOC @ S @ 1234 @ T1 @ 55".
                    // Two other handlers build the identical tag, so the field order must stay the
                    // same in all three.
                    e.Value = "OPENDOC @ " + ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Text127__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Shows the balance that includes the current row without changing
                    // Saldoenlinea; the carried value is only updated in Text127_AfterPrint. With
                    // Saldoenlinea 0, debe 100 and haber 30, the cell shows 70.
                    e.Value = this.Text127.TextFormat.Format(CheckExcelValue(sender, (Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber))));
        }

        public void Text127_AfterPrint(object sender, EventArgs e)
        {
                    // Commits the row's difference after it prints, so the next row starts from
                    // it. Continuing the example, Saldoenlinea becomes 70, and a next row with
                    // debe 0 and haber 50 shows 20.
                    Saldoenlinea += sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber;
        }

        public void Text128__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Joins ctacte and digcte with a hyphen, so ctacte 1234 and digcte 7 give
                    // "1234-7".
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.ctacte, true) + "-" + ToString(sender, sp_conAnalisisCtaCte.digcte, true);
        }

        public void GroupFooterBand8_AfterPrint(object sender, EventArgs e)
        {
                    // Sets the running balance back to zero so the rows that follow start a fresh
                    // balance.
                    Saldoenlinea = 0;
        }

        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Footer caption built from "Total " and the identificadorEmp text.
                    e.Value = this.Text63.TextFormat.Format(CheckExcelValue(sender, "Total " + identificadorEmp));
        }

        public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // The "#%#" prefix, together with StoreToPrinted, keeps this expression so it
                    // can be resolved later; the text that is printed comes from
                    // Text62_GetValue_End. Abs drops the sign, so debe 500 with haber 800 shows
                    // 300, the same as debe 800 with haber 500.
                    e.Value = "#%#{Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber)  )}";
                    e.StoreToPrinted = true;
        }

        public string Text62_GetValue_End(StiComponent sender)
        {
                    // Converts both totals tracked for Text62 to decimal before subtracting.
                    // Because the difference goes through Math.Abs, the result does not depend on
                    // which of the two totals holds debe.
                    return this.Text62.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)StiReport.ChangeType(Text62_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text62_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Sums haber only over the group of GroupHeaderBand4; the printed text comes
                    // from Text61_GetValue_End.
                    e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.haber)}";
                    e.StoreToPrinted = true;
        }

        public string Text61_GetValue_End(StiComponent sender)
        {
                    // Reads the total kept for Text61, converts it to decimal and formats it with
                    // the component's TextFormat.
                    return this.Text61.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text61_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Same scheme as Text61, but it sums debe over the group of GroupHeaderBand4.
                    e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.debe)}";
                    e.StoreToPrinted = true;
        }

        public string Text60_GetValue_End(StiComponent sender)
        {
                    return this.Text60.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text60_Sum.GetValue(), typeof(decimal), true)));
        }

        public void GroupFooterBand4_AfterPrint(object sender, EventArgs e)
        {
                    // Resets the running balance when a GroupFooterBand4 group ends.
                    Saldoenlinea = 0;
        }

        public void Text132__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = this.Text132.TextFormat.Format(CheckExcelValue(sender, "Total Cuenta"));
        }

        public void Text129__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Sums debe over the group of GroupHeaderBand3; the final text is produced by
                    // Text129_GetValue_End.
                    e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.debe)}";
                    e.StoreToPrinted = true;
        }

        public string Text129_GetValue_End(StiComponent sender)
        {
                    return this.Text129.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text129_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text130__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Sums haber over the group of GroupHeaderBand3; the final text is produced by
                    // Text130_GetValue_End.
                    e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.haber)}";
                    e.StoreToPrinted = true;
        }

        public string Text130_GetValue_End(StiComponent sender)
        {
                    return this.Text130.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text130_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text131__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Absolute difference of the debe and haber sums for the band that holds
                    // Text131, with the same sign loss described for Text62.
                    e.Value = "#%#{Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber)  )}";
                    e.StoreToPrinted = true;
        }

        public string Text131_GetValue_End(StiComponent sender)
        {
                    // Same conversion, subtraction and Math.Abs as Text62_GetValue_End, using the
                    // totals tracked for Text131.
                    return this.Text131.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)StiReport.ChangeType(Text131_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text131_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = this.Text66.TextFormat.Format(CheckExcelValue(sender, "Total Informe"));
        }

        public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Unlike Text60 and Text129, this Sum names no group band; it sits beside the
                    // "Total Informe" caption.
                    e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
                    e.StoreToPrinted = true;
        }

        public string Text67_GetValue_End(StiComponent sender)
        {
                    return this.Text67.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text67_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text68__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Haber counterpart of Text67; the final text comes from Text68_GetValue_End.
                    e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
                    e.StoreToPrinted = true;
        }

        public string Text68_GetValue_End(StiComponent sender)
        {
                    return this.Text68.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text68_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text69__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Absolute balance next to the Text67 and Text68 sums; the printed value is
                    // produced by Text69_GetValue_End.
                    e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
                    e.StoreToPrinted = true;
        }

        public string Text69_GetValue_End(StiComponent sender)
        {
                    // Converts both totals tracked for Text69 to decimal and formats the absolute
                    // value of their difference.
                    return this.Text69.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)StiReport.ChangeType(Text69_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text69_Sum2.GetValue(), typeof(decimal), true))));
        }

        private void PorRut_Conditions(object sender, EventArgs e)
        {
                // Every value of Condicion except 3 clears the brush and border and disables the
                // component, so the component prints only when Condicion is 3.
                if (Condicion != 3)
                    {
                        ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                        ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                        ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                        ((StiComponent)sender).Enabled = false;
                    }
        }

        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, titulo, true);
        }

        public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // FECINI and FECFIN are formatted as two-digit day, two-digit month and
                    // four-digit year separated by dots. The identificadorEmp text then labels the
                    // RUTINI to RUTFIN range.
                    e.Value = this.Text4.TextFormat.Format(CheckExcelValue(sender, "FECHA:" + Format("{0:dd.MM.yyyy}", FECINI) + "  al " + Format("{0:dd.MM.yyyy}", FECFIN) + "    " + identificadorEmp + ": " + RUTINI + " Hasta " + RUTFIN));
        }

        public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Shows the CTAINI to CTAFIN account range and the descunineg text.
                    e.Value = this.Text19.TextFormat.Format(CheckExcelValue(sender, "CUENTAS: " + CTAINI + " hasta  " + CTAFIN + "   U.NEGOCIOS: " + descunineg));
        }

        public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_Registro_Sel.empresa, true);
        }

        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // The N0 format groups the digits of rutemp and shows no decimals, so 12345678
                    // becomes "12,345,678" under a culture that uses a comma separator; digemp
                    // follows after a hyphen.
                    e.Value = ToString(sender, identificadorEmp, true) + ": " + ToString(sender, Format("{0:N0}", sp_Registro_Sel.rutemp), true) + " - " + ToString(sender, sp_Registro_Sel.digemp, true);
        }

        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_Registro_Sel.diremp, true) + " - " + ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + ToString(sender, sp_Registro_Sel.ciudad, true);
        }

        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Teléfono:    " + ToString(sender, sp_Registro_Sel.fonemp1, true);
        }

        public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Prints the report's Time value through Text64's TextFormat.
                    e.Value = this.Text64.TextFormat.Format(CheckExcelValue(sender, Time));
        }

        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = this.Text77.TextFormat.Format(CheckExcelValue(sender, "Emitido el"));
        }

        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // The total page count is known only after the whole report is built, so the
                    // text is deferred and Text78_GetValue_End produces it, for example "Página 3
                    // de 10".
                    e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
                    e.StoreToPrinted = true;
        }

        public string Text78_GetValue_End(StiComponent sender)
        {
                    return this.Text78.TextFormat.Format(CheckExcelValue(sender, "Página " + PageNumber + " de " + TotalPageCount));
        }

        public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                    // The group key of GroupHeaderBand1 is ctacte; the sums in Text53 and Text54
                    // are scoped to this group.
                    e.Value = sp_conAnalisisCtaCte.ctacte;
        }

        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Rut :";
        }

        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Joins ctacte and digcte directly in the expression and passes the result
                    // through CheckExcelValue and TextFormat, unlike Text128, which goes through
                    // ToString.
                    e.Value = this.Text26.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.ctacte + "-" + sp_conAnalisisCtaCte.digcte));
        }

        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.nomcte, true);
        }

        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                    // The group key of GroupHeaderBand2 is cuenta.
                    e.Value = sp_conAnalisisCtaCte.cuenta;
        }

        public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Cuenta:\r\n";
        }

        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.cuenta, true);
        }

        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        public void GroupHeaderBand2_AfterPrint(object sender, EventArgs e)
        {
                    // Resets after the account header prints, so the first detail row of each
                    // account starts its balance from zero.
                    Saldoenlinea = 0;
        }

        /// <summary>
        /// Fixed column captions; the captions that end in CR LF carry a line break inside their
        /// text.
        /// </summary>
        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Número";
        }

        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Fecha\r\n";
        }

        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "T";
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

        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Venc.\r\n";
        }

        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Número\r\n";
        }

        public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Doc\r\n";
        }

        public void Text20__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Saldo";
        }

        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Unidad de Negocio";
        }

        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = "Cod. Uni.";
        }

        public void GroupHeaderBand5__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                    // The group key of GroupHeaderBand5 is tipo_docto.
                    e.Value = sp_conAnalisisCtaCte.tipo_docto;
        }

        public void GroupHeaderBand6__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                    // The group key of GroupHeaderBand6 is num_docto.
                    e.Value = sp_conAnalisisCtaCte.num_docto;
        }

        public void GroupHeaderBand6_AfterPrint(object sender, EventArgs e)
        {
                    // Resets after each num_docto header, so the running balance covers only the
                    // rows of one document number.
                    Saldoenlinea = 0;
        }

        public void Datasp_conAnalisisCtaCte_fecha__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = this.Datasp_conAnalisisCtaCte_fecha.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.fecha));
        }

        public void Datasp_conAnalisisCtaCte_numero__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                    // Builds a tag from tipo, numero, linea and fecha joined by " @ ". It has no
                    // OPENDOC prefix, which sets it apart from the document tags built elsewhere
                    // in this class.
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.tipo, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.numero, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.linea, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.fecha, false);
        }

        public void Datasp_conAnalisisCtaCte_numero__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.numero, true);
        }

        public void Datasp_conAnalisisCtaCte_TipoComprobante__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Maps tipo 1 to "I", 2 to "E" and 3 to "T"; any other tipo matches none of
                    // the three pairs.
                    e.Value = ToString(sender, StiFunctionsProgrammingShortcut.Switch(sp_conAnalisisCtaCte.tipo == 1, "I", sp_conAnalisisCtaCte.tipo == 2, "E", sp_conAnalisisCtaCte.tipo == 3, "T"), true);
        }

        public void Datasp_conAnalisisCtaCte_glosa_linea__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.glosa_linea, true);
        }

        public void Datasp_conAnalisisCtaCte_debe__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = this.Datasp_conAnalisisCtaCte_debe.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.debe));
        }

        public void Datasp_conAnalisisCtaCte_haber__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = this.Datasp_conAnalisisCtaCte_haber.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.haber));
        }

        public void Datasp_conAnalisisCtaCte_NombreDocto__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                    // Same OPENDOC tag as Text127 and the num_docto cell; keep the field order
                    // identical in all three.
                    e.Value = "OPENDOC @ " + ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Datasp_conAnalisisCtaCte_NombreDocto__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.tipo_docto, true);
        }

        public void Datasp_conAnalisisCtaCte_NombreDocto__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                    // The tooltip text is taken as is from tooltipdoc.
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }

        public void Datasp_conAnalisisCtaCte_num_docto__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                    e.Value = "OPENDOC @ " + ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Datasp_conAnalisisCtaCte_num_docto__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.num_docto, true);
        }

        public void Datasp_conAnalisisCtaCte_num_docto__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
                    // Uses the same tooltipdoc text as the NombreDocto cell.
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }

        private void Datasp_conAnalisisCtaCte_vencimiento_Conditions(object sender, EventArgs e)
        {
                // Same exact-value test on vencimiento as Text125_Conditions. The time part must
                // also be zero for the branch to run.
                if (((System.DateTime)StiReport.ChangeType(sp_conAnalisisCtaCte.vencimiento, typeof(System.DateTime), true)) == new System.DateTime(1900, 1, 1, 0, 0, 0, 0))
                    {
                        ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.Red);
                        ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                        // The styling is applied and then the component is disabled, so the due
                        // date is left out for this row. The border is cloned first so that
                        // setting Side does not touch another component's Border object.
                        StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                        ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                        ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                        ((StiComponent)sender).Enabled = false;
                    }
        }

        public void Datasp_conAnalisisCtaCte_vencimiento__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Formats vencimiento with this component's TextFormat after CheckExcelValue.
                    e.Value = this.Datasp_conAnalisisCtaCte_vencimiento.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.vencimiento));
        }

        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = ToString(sender, sp_conAnalisisCtaCte.linea, true);
        }

        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Same running-balance pattern as Text127: it shows Saldoenlinea plus this
                    // row's debe minus haber and does not modify the field.
                    e.Value = this.Text21.TextFormat.Format(CheckExcelValue(sender, (Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber))));
        }

        public void Text21_AfterPrint(object sender, EventArgs e)
        {
                    // Adds the row's difference after printing, so the following row's Text21
                    // value builds on it. For example, a balance of 70 and a row with debe 10 and
                    // haber 0 leave 80.
                    Saldoenlinea = Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber);
        }

        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = this.Text48.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.descripcion));
        }

        public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = this.Text49.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.uni_negocio));
        }

        public void GroupFooterBand6_AfterPrint(object sender, EventArgs e)
        {
                    // Resets the running balance when a GroupFooterBand6 group ends.
                    Saldoenlinea = 0;
        }

        public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    e.Value = this.Text56.TextFormat.Format(CheckExcelValue(sender, "Total Cuenta"));
        }

        public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Sums debe over the group of GroupHeaderBand1, which is keyed by ctacte; the
                    // printed text comes from Text53_GetValue_End.
                    e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.debe)}";
                    e.StoreToPrinted = true;
        }

        public string Text53_GetValue_End(StiComponent sender)
        {
                    // Converts the total kept for Text53 to decimal and formats it.
                    return this.Text53.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text53_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
                    // Sums haber over the ctacte group of GroupHeaderBand1; the printed text comes
                    // from Text54_GetValue_End.
                    e.Value = "#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.haber)}";
                    e.StoreToPrinted = true;
        }

        public string Text54_GetValue_End(StiComponent sender)
        {
                    // Converts the total kept for Text54 to decimal and formats it with the
                    // component's TextFormat.
                    return this.Text54.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text54_Sum.GetValue(), typeof(decimal), true)));
        }
    }
}
