/*
 * Supplies the event handlers for a Stimulsoft report over current-account movements read from the
 * sp_conAnalisisCtaCte data source. Rows are grouped by cuenta, then ctacte, then tipo_docto and
 * num_docto, and the company header comes from sp_Registro_Sel. Plain GetValue handlers return
 * fixed captions or format one field of the current row, GetTag handlers build " @ "-separated
 * keys for cells, and Conditions handlers restyle and disable a cell when a test holds. Totals
 * work in two steps: a _GetValue handler emits a "#%#"-prefixed expression and sets
 * StoreToPrinted, and the matching _GetValue_End later reads the aggregate objects and formats the
 * result.
 */
#region StiReport Compiler generated code (do not modify)
namespace Reports
{
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        
        /// <summary>
        /// Builds the tag "OPENDOC @ sistema @ ctacte @ tipo_docto @ num_docto", passing false to
        /// every ToString. For example, sistema "V", ctacte 123, tipo_docto 33 and num_docto 10
        /// give "OPENDOC @ V @ 123 @ 33 @ 10". Anything that splits this tag depends on that field
        /// order and on the " @ " separator.
        /// </summary>
        public void Text173__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ("OPENDOC @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.sistema, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.ctacte, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.tipo_docto, false) 
                        + (" @ " + this.ToString(sender, this.sp_conAnalisisCtaCte.num_docto, false))))))));
        }
        
        /// <summary>
        /// Shows the document type with the ToString flag set to true, while the tag above passes
        /// false for the same field.
        /// </summary>
        public void Text173__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.tipo_docto, true);
        }
        
        /// <summary>
        /// The tooltip is the row's tooltipdoc column, used unchanged, and it is shared with
        /// Text174.
        /// </summary>
        public void Text173__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        
        /// <summary>
        /// Produces exactly the same key as Text173__GetTag, so the type cell and the number cell
        /// of a row carry one tag, and a format change has to be made in both places.
        /// </summary>
        public void Text174__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ("OPENDOC @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.sistema, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.ctacte, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.tipo_docto, false) 
                        + (" @ " + this.ToString(sender, this.sp_conAnalisisCtaCte.num_docto, false))))))));
        }
        
        /// <summary>
        /// Shows the document number, the second half of the key whose first half Text173 displays.
        /// </summary>
        public void Text174__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.num_docto, true);
        }
        
        public void Text174__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        
        /// <summary>
        /// Applies only when vencimiento converts to midnight of 1900-01-01. In that case the text
        /// turns red, the fill becomes transparent and the font becomes Arial 8. The border is
        /// replaced by a clone before its sides are cleared, so the change lands on a new object
        /// instead of the instance the component held. Finally the component is disabled.
        /// </summary>
        private void Text175_Conditions(object sender, System.EventArgs e)
        {
            if ((((DateTime)(StiReport.ChangeType(this.sp_conAnalisisCtaCte.vencimiento, typeof(DateTime), true))) == new DateTime(1900, 1, 1, 0, 0, 0, 0))) {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = (StiBorder)((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }
        
        /// <summary>
        /// Formats vencimiento with Text175's own TextFormat after CheckExcelValue, which is the
        /// same pattern most formatted cells here follow.
        /// </summary>
        public void Text175__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text175.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.vencimiento));
        }
        
        /// <summary>
        /// Clears Saldoenlinea each time a GroupFooterBand9 has printed, so the next group starts
        /// from zero.
        /// </summary>
        public void GroupFooterBand9_AfterPrint(object sender, System.EventArgs e)
        {
            this.Saldoenlinea = new decimal(0);
        }
        
        public void Text160__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The "#%#" prefix turns the text into a deferred expression, here the sum of debe
            // over the rows of GroupHeaderBand10. StoreToPrinted keeps the printed component so
            // that Text160_GetValue_End can fill in its final text.
            e.Value = "#%#{Sum(GroupHeaderBand10,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text160_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the Text160_Sum aggregate to decimal, then runs it through CheckExcelValue
            // and Text160's format to produce the printed text.
            return this.Text160.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text160_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text161__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same deferred pattern as Text160, but it sums haber over GroupHeaderBand10.
            e.Value = "#%#{Sum(GroupHeaderBand10,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text161_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts and formats the Text161_Sum aggregate in the same way as
            // Text160_GetValue_End.
            return this.Text161.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text161_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text176__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Gives the absolute difference between the debe and haber sums, so the sign is
            // dropped. For example, debe 500 and haber 800 print as 300. Unlike Text160 and
            // Text161, this expression names no band.
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        
        public string Text176_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Text176_Sum1 holds the debe sum and Text176_Sum2 the haber sum, in the order they
            // appear in the expression. The code subtracts first and takes Abs afterwards, so 1200
            // and 450 give 750, and 450 and 1200 also give 750.
            return this.Text176.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)(StiReport.ChangeType(this.Text176_Sum1.GetValue(), typeof(decimal), true)) - (decimal)(StiReport.ChangeType(this.Text176_Sum2.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text159__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Even a fixed caption is passed through CheckExcelValue and the component's
            // TextFormat, the same as a data value.
            e.Value = this.Text159.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }
        
        public void Text163__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text163.TextFormat.Format(this.CheckExcelValue(sender, "Total Rut"));
        }
        
        public void Text164__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Sums debe over GroupHeaderBand9 using the same two-step deferred pattern as the
            // Text160 pair.
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text164_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the Text164_Sum aggregate to decimal and formats it with Text164's format.
            return this.Text164.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text164_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text165__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Sums haber over GroupHeaderBand9, paired with Text165_GetValue_End below.
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text165_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the Text165_Sum aggregate to decimal and formats it with Text165's format.
            return this.Text165.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text165_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text177__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Computes the absolute debe minus haber difference. The expression differs from
            // Text176's only in its spacing.
            e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;
        }
        
        public string Text177_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Subtracts Text177_Sum2 (haber) from Text177_Sum1 (debe) and only then applies Abs.
            // Debe 300 with haber 1000 prints as 700.
            return this.Text177.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)(StiReport.ChangeType(this.Text177_Sum1.GetValue(), typeof(decimal), true)) - (decimal)(StiReport.ChangeType(this.Text177_Sum2.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text167__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text167.TextFormat.Format(this.CheckExcelValue(sender, "Total Informe"));
        }
        
        public void Text168__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Names no band, so the sum of debe is taken over the data source as a whole.
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text168_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the Text168_Sum aggregate to decimal and formats it with Text168's format.
            return this.Text168.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text168_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text169__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Sums haber over the data source, again with no band named.
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text169_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the Text169_Sum aggregate to decimal and formats it with Text169's format.
            return this.Text169.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text169_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text178__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Computes the absolute debe minus haber difference for the report-wide total row.
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber))}";
            e.StoreToPrinted = true;
        }
        
        public string Text178_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Follows the same Sum1 minus Sum2, then Abs, order as Text176 and Text177. Debe 5000
            // with haber 5000 prints as zero.
            return this.Text178.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)(StiReport.ChangeType(this.Text178_Sum1.GetValue(), typeof(decimal), true)) - (decimal)(StiReport.ChangeType(this.Text178_Sum2.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Hides the component by giving it a transparent fill, clearing its border sides on a
        /// cloned border and disabling it whenever Condicion is not 2. So Condicion 1 hides it and
        /// Condicion 2 leaves its designed look untouched.
        /// </summary>
        private void Por_Cuenta_Conditions(object sender, System.EventArgs e)
        {
            if ((this.Condicion != 2)) {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = (StiBorder)((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "ANÁLISIS DE CUENTAS CORRIENTES";
        }
        
        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Builds "FECHA:" followed by FECINI and FECFIN in dd.MM.yyyy form joined by "  al ",
            // then "    RUT: " with RUTINI, " Hasta " and RUTFIN. The runs of spaces are literal
            // and show up in the output.
            e.Value = this.Text5.TextFormat.Format(this.CheckExcelValue(sender, ("FECHA:" 
                        + (this.Format("{0:dd.MM.yyyy}", this.FECINI) 
                        + ("  al " 
                        + (this.Format("{0:dd.MM.yyyy}", this.FECFIN) 
                        + ("    RUT: " 
                        + (this.RUTINI 
                        + (" Hasta " + this.RUTFIN)))))))));
        }
        
        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Produces "CUENTAS: CTAINI hasta  CTAFIN   U.NEGOCIOS: descunineg". The nested
            // parentheses do not change the left-to-right concatenation.
            e.Value = this.Text6.TextFormat.Format(this.CheckExcelValue(sender, (((((((((("CUENTAS: " + this.CTAINI) + " hasta  ")) 
                        + this.CTAFIN) + "   U.NEGOCIOS: "))
                        + this.descunineg))))));
        }
        
        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The company name comes from sp_Registro_Sel, the source every header line below also
            // reads.
            e.Value = this.ToString(sender, this.sp_Registro_Sel.empresa, true);
        }
        
        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Formats rutemp with "{0:N0}", which inserts the current culture's group separators
            // and no decimals, and then appends " - " and digemp. Under es-CL, 76123456 with digit
            // 5 becomes "76.123.456 - 5".
            e.Value = ("Rut: " + (this.ToString(sender, this.Format("{0:N0}", this.sp_Registro_Sel.rutemp), true) + (" - " + this.ToString(sender, this.sp_Registro_Sel.digemp, true))));
        }
        
        public void Text35__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins the address, comuna and city with " - ".
            e.Value = (this.ToString(sender, this.sp_Registro_Sel.diremp, true) + (" - " + (this.ToString(sender, this.sp_Registro_Sel.Comuna, true) + (" - " + this.ToString(sender, this.sp_Registro_Sel.ciudad, true)))));
        }
        
        public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_Registro_Sel.giremp, true);
        }
        
        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // There is no space after "Teléfono:", so the number follows the colon directly.
            e.Value = ("Teléfono:" + this.ToString(sender, this.sp_Registro_Sel.fonemp1, true));
        }
        
        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the report's Time value through Text65's format, next to the "Emitido el"
            // caption from Text155.
            e.Value = this.Text65.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }
        
        public void Text155__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text155.TextFormat.Format(this.CheckExcelValue(sender, "Emitido el"));
        }
        
        public void Text154__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The page text is deferred because TotalPageCount is known only after every page has
            // been rendered.
            e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }
        
        public string Text154_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Builds the final text once PageNumber and TotalPageCount are set, for example
            // "Página 3 de 10".
            return this.Text154.TextFormat.Format(this.CheckExcelValue(sender, ("Página " 
                        + (this.PageNumber 
                        + (" de " + this.TotalPageCount)))));
        }
        
        public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Sets the grouping value of the outer group, so a new header starts whenever cuenta
            // changes from one row to the next.
            e.Value = this.sp_conAnalisisCtaCte.cuenta;
        }
        
        public void Text102__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:";
        }
        
        public void Text103__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the account code, and Text104 shows its name beside it.
            e.Value = this.Text103.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.cuenta));
        }
        
        public void Text104__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.NombreCuenta, true);
        }
        
        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Nests a second grouping level under cuenta, keyed on ctacte.
            e.Value = this.sp_conAnalisisCtaCte.ctacte;
        }
        
        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Rut:";
        }
        
        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins ctacte and digcte with "-" before formatting, so 123 and "K" become "123-K".
            e.Value = this.Text58.TextFormat.Format(this.CheckExcelValue(sender, (this.sp_conAnalisisCtaCte.ctacte + ("-" + this.sp_conAnalisisCtaCte.digcte))));
        }
        
        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.nomcte, true);
        }
        
        public void GroupHeaderBand7__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Sets the third grouping level, keyed on the document type.
            e.Value = this.sp_conAnalisisCtaCte.tipo_docto;
        }
        
        public void GroupHeaderBand8__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Sets the innermost grouping level, keyed on the document number.
            e.Value = this.sp_conAnalisisCtaCte.num_docto;
        }
        
        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número";
        }
        
        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The trailing "\r\n" here and in several captions below adds an empty second line
            // inside the cell.
            e.Value = "Fecha\r\n";
        }
        
        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Heads the one-letter column that Text119 fills with I, E or T.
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
            e.Value = "Rut\r\n";
        }
        
        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocio";
        }
        
        public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cod. Uni.";
        }
        
        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }
        
        public void Text110__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }
        
        public void Text115__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }
        
        public void Text116__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Rut\r\n";
        }
        
        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocio";
        }
        
        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cod. Uni.";
        }
        
        public void Text117__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the movement date through Text117's format.
            e.Value = this.Text117.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.fecha));
        }
        
        public void Text118__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Builds a key "tipo @ numero @ linea @ fecha" for the movement line. It has no
            // "OPENDOC" prefix, which sets it apart from the document tags of Text173 and Text174.
            e.Value = (this.ToString(sender, this.sp_conAnalisisCtaCte.tipo, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.numero, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.linea, false) 
                        + (" @ " + this.ToString(sender, this.sp_conAnalisisCtaCte.fecha, false)))))));
        }
        
        public void Text118__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the movement number, which is also the second field of the tag built above.
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.numero, true);
        }
        
        public void Text119__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Maps tipo to a letter through Switch pairs: 1 gives "I", 2 gives "E" and 3 gives
            // "T".
            e.Value = this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch((this.sp_conAnalisisCtaCte.tipo == 1), "I", (this.sp_conAnalisisCtaCte.tipo == 2), "E", (this.sp_conAnalisisCtaCte.tipo == 3), "T"), true);
        }
        
        public void Text120__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the line's own description, glosa_linea, through ToString with the flag set to
            // true.
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.glosa_linea, true);
        }
    }
}
#endregion
