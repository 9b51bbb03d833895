/*
 * Event handlers for a Stimulsoft report that lists account-ledger rows from sp_conAnalisisCtaCte,
 * with header details from sp_Registro_Sel. The rows are grouped by ctacte, cuenta, tipo_docto and
 * num_docto, and a second layout adds uni_negocio above them. Each row shows debe, haber and a
 * running balance. That balance lives in the shared field Saldoenlinea: each row's Saldo cell
 * reads it, the cell's AfterPrint advances it, and group headers and one footer reset it to zero
 * after printing. Totals are returned as "#%#" expressions stored to the printed page, and their
 * matching _End methods later produce the final text from the aggregate objects.
 */
namespace Reports
{
	public partial class Report : Stimulsoft.Report.StiReport
	{
        #region Events handlers

        /// <summary>
        /// Shows the party code and its check digit joined by a hyphen, so a ctacte of 12345678
        /// with digcte "9" prints "12345678-9", formatted by the component's TextFormat.
        /// </summary>
        public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text106.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.ctacte + "-" + sp_conAnalisisCtaCte.digcte));
        }

        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.nomcte, true);
        }

        /// <summary>
        /// Group condition: a new group of this band starts whenever cuenta changes.
        /// </summary>
        public void GroupHeaderBand10__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.cuenta;
        }

        public void Text109__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:\r\n";
        }

        public void Text111__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.cuenta, true);
        }

        public void Text112__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        /// <summary>
        /// Runs after the cuenta header prints, so each account's running balance starts from zero
        /// before its first row.
        /// </summary>
        public void GroupHeaderBand10_AfterPrint(object sender, System.EventArgs e)
        {
            Saldoenlinea = 0M;
        }

        /// <summary>
        /// Fixed column captions for the first layout's header; the trailing "\r\n" in some of them
        /// only adds a line break inside the caption.
        /// </summary>
        public void Text113__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número";
        }

        public void Text114__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha\r\n";
        }

        public void Text133__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "T";
        }

        public void Text134__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text135__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }

        public void Text136__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void Text137__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
        }

        public void Text142__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Venc.\r\n";
        }

        public void Text143__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número\r\n";
        }

        public void Text157__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }

        public void Text158__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text172__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }

        /// <summary>
        /// Nested groupings by tipo_docto and then num_docto, so rows of one document stay together
        /// under their account.
        /// </summary>
        public void GroupHeaderBand11__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.tipo_docto;
        }

        public void GroupHeaderBand12__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.num_docto;
        }

        /// <summary>
        /// Resets the running balance after each num_docto header, so Saldo accumulates only across
        /// the lines of a single document, not across a whole account.
        /// </summary>
        public void GroupHeaderBand12_AfterPrint(object sender, System.EventArgs e)
        {
            Saldoenlinea = 0M;
        }

        public void Text144__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text144.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.fecha));
        }

        /// <summary>
        /// Builds the cell's tag as tipo, numero, linea and fecha joined by " @ ". Anything that
        /// splits the tag relies on this field order and separator.
        /// </summary>
        public void Text145__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tipo, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.numero, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.linea, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.fecha, false);
        }

        public void Text145__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.numero, true);
        }

        /// <summary>
        /// Maps tipo to a one-letter code: 1 gives "I", 2 gives "E", 3 gives "T". Any other tipo
        /// matches none of the three pairs.
        /// </summary>
        public void Text146__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch((sp_conAnalisisCtaCte.tipo == 1), "I", (sp_conAnalisisCtaCte.tipo == 2), "E", (sp_conAnalisisCtaCte.tipo == 3), "T"), true);
        }

        public void Text147__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.glosa_linea, true);
        }

        public void Text153__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.linea, true);
        }

        public void Text148__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text148.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.debe));
        }

        public void Text149__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text149.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.haber));
        }

        /// <summary>
        /// Saldo for the current row is the balance carried so far plus this row's debe minus
        /// haber, for example a carried 100 with debe 0 and haber 30 shows 70. The field itself is
        /// not changed here, so evaluating the value more than once shows the same number.
        /// </summary>
        public void Text171__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text171.TextFormat.Format(this.CheckExcelValue(sender, Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber)));
        }

        /// <summary>
        /// Advances the carried balance only after the cell has printed, so the next row starts
        /// from the value just shown. With rows (100, 0) then (0, 30), the first shows 100 and
        /// stores 100, and the second shows 70 and stores 70.
        /// </summary>
        public void Text171_AfterPrint(object sender, System.EventArgs e)
        {
            Saldoenlinea += sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber;
        }

        /// <summary>
        /// Tag starts with the literal "OPENDOC", then sistema, ctacte, tipo_docto and num_docto
        /// joined by " @ ". Text174 builds the same string, so both document cells carry identical
        /// tags.
        /// </summary>
        public void Text173__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = "OPENDOC @ " + ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Text173__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tipo_docto, true);
        }

        /// <summary>
        /// Tooltip text comes directly from tooltipdoc; Text174 uses the same source.
        /// </summary>
        public void Text173__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }

        public void Text174__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = "OPENDOC @ " + ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }

        public void Text174__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.num_docto, true);
        }

        public void Text174__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }

        /// <summary>
        /// When vencimiento converts to midnight 1 January 1900, the due-date cell is turned off.
        /// Red text, a transparent fill, Arial 8 and no border are also applied to it. The border
        /// is cloned before its sides change so the edit touches only this component's border
        /// object.
        /// </summary>
        private void Text175_Conditions(object sender, System.EventArgs e)
        {
            if ((System.DateTime)StiReport.ChangeType(sp_conAnalisisCtaCte.vencimiento, typeof(System.DateTime), true) == new System.DateTime(1900, 1, 1, 0, 0, 0, 0))
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void Text175__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text175.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.vencimiento));
        }

        /// <summary>
        /// Also clears the running balance after this footer prints, so nothing carried from the
        /// group just closed reaches the next one.
        /// </summary>
        public void GroupFooterBand9_AfterPrint(object sender, System.EventArgs e)
        {
            Saldoenlinea = 0M;
        }

        /// <summary>
        /// Returns a deferred expression that sums debe over the GroupHeaderBand10 (cuenta) group.
        /// StoreToPrinted keeps the expression on the printed component so that
        /// Text160_GetValue_End can fill in the final value.
        /// </summary>
        public void Text160__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand10,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Converts the collected sum to decimal and formats it. The conversion is called with its
        /// true flag, as everywhere else in this file.
        /// </summary>
        public string Text160_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text160.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text160_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text161__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand10,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text161_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text161.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text161_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Net balance as an absolute value: debe total 1500 and haber total 2000 shows 500, and
        /// the reverse also shows 500, so the sign is not shown.
        /// </summary>
        public void Text176__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Computes the same absolute difference from two separate aggregates, Text176_Sum1 for
        /// debe and Text176_Sum2 for haber.
        /// </summary>
        public string Text176_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text176.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(Text176_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text176_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text159__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text159.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }

        /// <summary>
        /// Label text depends on identificadorEmp, so the caption follows whatever term that
        /// variable holds.
        /// </summary>
        public void Text163__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text163.TextFormat.Format(this.CheckExcelValue(sender, "Total " + identificadorEmp));
        }

        /// <summary>
        /// Same deferred-sum pattern, but over the GroupHeaderBand9 group instead of the cuenta
        /// group.
        /// </summary>
        public void Text164__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        public string Text164_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text164.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text164_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text165__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text165_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text165.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text165_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text177__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;
        }
        public string Text177_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text177.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(Text177_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text177_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text167__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text167.TextFormat.Format(this.CheckExcelValue(sender, "Total Informe"));
        }

        /// <summary>
        /// These sums name no band, unlike the group totals above; Text167 labels this row "Total
        /// Informe".
        /// </summary>
        public void Text168__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        public string Text168_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text168.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text168_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text169__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        public string Text169_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text169.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text169_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text178__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber))}";
            e.StoreToPrinted = true;
        }
        public string Text178_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text178.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(Text178_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text178_Sum2.GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Turns the component off unless Condicion equals 4, so this layout prints only for that
        /// one Condicion value. Before disabling it, the border is cloned and cleared and the fill
        /// set to transparent.
        /// </summary>
        private void PorUniNegVertical_Conditions(object sender, System.EventArgs e)
        {
            if (Condicion != 4)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void Text266__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, titulo, true);
        }

        public void Text267__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.empresa, true);
        }

        /// <summary>
        /// The rutemp number is formatted with "{0:N0}", meaning no decimals and group separators
        /// from the current culture. The check digit digemp follows after " - ".
        /// </summary>
        public void Text268__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, identificadorEmp, true) + ": " + ToString(sender, Format("{0:N0}", sp_Registro_Sel.rutemp), true) + " - " + ToString(sender, sp_Registro_Sel.digemp, true);
        }

        public void Text269__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.diremp, true) + " - " + ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + ToString(sender, sp_Registro_Sel.ciudad, true);
        }

        public void Text270__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text271__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Teléfono:    " + ToString(sender, sp_Registro_Sel.fonemp1, true);
        }

        /// <summary>
        /// Builds the filter summary line with FECINI and FECFIN as dd.MM.yyyy, followed by the
        /// RUTINI to RUTFIN range labelled with identificadorEmp.
        /// </summary>
        public void Text272__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text272.TextFormat.Format(this.CheckExcelValue(sender, "FECHA:" + Format("{0:dd.MM.yyyy}", FECINI) + "  al " + Format("{0:dd.MM.yyyy}", FECFIN) + "    " + identificadorEmp + ": " + RUTINI + " Hasta " + RUTFIN));
        }

        public void Text273__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text273.TextFormat.Format(this.CheckExcelValue(sender, "CUENTAS: " + CTAINI + " hasta  " + CTAFIN + "   U.NEGOCIOS: " + descunineg));
        }

        public void Text274__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text274.TextFormat.Format(this.CheckExcelValue(sender, Time));
        }

        public void Text275__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text275.TextFormat.Format(this.CheckExcelValue(sender, "Emitido el"));
        }

        /// <summary>
        /// Page numbering is deferred through "#%#" because the total page count exists only after
        /// the whole report has been laid out. Text276_GetValue_End then builds the final "Página x
        /// de y" text.
        /// </summary>
        public void Text276__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }
        public string Text276_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text276.TextFormat.Format(this.CheckExcelValue(sender, "Página " + PageNumber + " de " + TotalPageCount));
        }

        /// <summary>
        /// Absolute net of debe and haber, using the same calculation as Text176 and collected
        /// through Text323_Sum1 and Text323_Sum2.
        /// </summary>
        public void Text323__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        public string Text323_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text323.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(Text323_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(Text323_Sum2.GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Outer grouping of the second layout: a new group starts whenever uni_negocio changes,
        /// and the name is printed from descripcion.
        /// </summary>
        public void GroupHeaderBand26__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.uni_negocio;
        }

        public void Text318__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocios:\r\n";
        }

        public void Text319__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.descripcion, true);
        }

        /// <summary>
        /// Groups by ctacte inside the business-unit group. The hyphenated code and name below
        /// repeat the first layout's party header.
        /// </summary>
        public void GroupHeaderBand22__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.ctacte;
        }

        public void Text277__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, identificadorEmp, true) + ":";
        }

        public void Text278__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text278.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.ctacte + "-" + sp_conAnalisisCtaCte.digcte));
        }

        public void Text279__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.nomcte, true);
        }

        public void GroupHeaderBand23__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.cuenta;
        }

        public void Text280__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:\r\n";
        }

        public void Text281__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.cuenta, true);
        }

        public void Text282__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        /// <summary>
        /// Same reset as GroupHeaderBand10_AfterPrint: the shared Saldoenlinea restarts at zero for
        /// each cuenta in this layout as well.
        /// </summary>
        public void GroupHeaderBand23_AfterPrint(object sender, System.EventArgs e)
        {
            Saldoenlinea = 0M;
        }

        /// <summary>
        /// Column captions of the second layout, matching the first layout's set with an added
        /// "Unidad" column.
        /// </summary>
        public void Text283__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número";
        }

        public void Text284__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha\r\n";
        }

        public void Text285__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "T";
        }

        public void Text286__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text287__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }

        public void Text288__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void Text289__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
        }

        public void Text290__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Venc.\r\n";
        }

        public void Text291__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número\r\n";
        }

        public void Text292__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }

        public void Text293__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text294__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }

        public void Text325__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad";
        }

        public void GroupHeaderBand24__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.tipo_docto;
        }

        public void GroupHeaderBand25__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.num_docto;
        }

        /// <summary>
        /// Per-document reset of the shared running balance in the second layout, mirroring
        /// GroupHeaderBand12_AfterPrint.
        /// </summary>
        public void GroupHeaderBand25_AfterPrint(object sender, System.EventArgs e)
        {
            Saldoenlinea = 0M;
        }

        public void Text295__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text295.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.fecha));
        }

        /// <summary>
        /// Same " @ "-joined tag of tipo, numero, linea and fecha as Text145, so rows in both
        /// layouts carry the same field order.
        /// </summary>
        public void Text296__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.tipo, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.numero, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.linea, false) + " @ " + ToString(sender, sp_conAnalisisCtaCte.fecha, false);
        }

        public void Text296__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisCtaCte.numero, true);
        }

        #endregion
    }
}
