/*
 * Builds the text of a current-account analysis report, "ANÁLISIS DE CUENTAS CORRIENTES", from two
 * data sources. sp_Registro_Sel supplies the company header and sp_conAnalisisCtaCte supplies one
 * row per movement line. Detail rows are grouped by ctacte, cuenta, tipo_docto and num_docto
 * through the GroupHeaderBand*__GetValue key handlers. The shared decimal field Saldoenlinea
 * carries a running balance across detail rows and is reset to zero by group band AfterPrint
 * handlers. Totals and page counts are emitted as "#%#" placeholders with StoreToPrinted set, and
 * each matching *_GetValue_End method returns the final text from the Sum components once
 * rendering has completed.
 */
namespace Reports
{
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Drawing;
    using System.Drawing.Printing;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dictionary ;
    using Stimulsoft.Report.Units ;
    using Stimulsoft.Report.Events ;
    using Stimulsoft.Report.Dashboard ;
    using Stimulsoft.Report.Chart ;
    using Stimulsoft.Report.Components.TextFormats;

    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Shows the business-unit column of the current sp_conAnalisisCtaCte row, formatted by the
        /// component's own TextFormat.
        /// </summary>
        public void Text210__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text210.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisCtaCte.uni_negocio));
        }

        /// <summary>
        /// Stores the expression as a placeholder instead of a number because the sums are
        /// incomplete while the band is being rendered. Text234_GetValue_End supplies the real
        /// value later.
        /// </summary>
        public void Text234__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber)  )}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Converts both aggregate results to decimal, subtracts haber from debe and takes the
        /// absolute value. For example, debe 500 and haber 800 give 300, so the sign that shows
        /// which side dominates is not kept in the printed text.
        /// </summary>
        public string Text234_GetValue_End(StiComponent sender)
        {
            return this.Text234.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)ChangeType(this.Text234_Sum1.GetValue(), typeof(decimal), true) - (decimal)ChangeType(this.Text234_Sum2.GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Total of haber restricted to the scope of GroupHeaderBand15, deferred in the same way as
        /// the other totals.
        /// </summary>
        public void Text237__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand15,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Reads the finished Text237_Sum aggregate and converts it to decimal before formatting.
        /// The true argument is passed on to ChangeType unchanged.
        /// </summary>
        public string Text237_GetValue_End(StiComponent sender)
        {
            return this.Text237.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(this.Text237_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Group-15 counterpart of Text237 for the debe column.
        /// </summary>
        public void Text243__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand15,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text243_GetValue_End(StiComponent sender)
        {
            return this.Text243.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(this.Text243_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Prints the descripcion field of the current row.
        /// </summary>
        public void Text255__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text255.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisCtaCte.descripcion));
        }

        /// <summary>
        /// Fixed label for the per-Rut total line; its amounts come from Text234, Text237 and
        /// Text243.
        /// </summary>
        public void Text233__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text233.TextFormat.Format(CheckExcelValue(sender, "Total Rut"));
        }

        /// <summary>
        /// Clears the running balance once the group-15 footer has printed, so the next group's
        /// first Saldo value starts from that row's own debe minus haber.
        /// </summary>
        public void GroupFooterBand15_AfterPrint(object sender, EventArgs e)
        {
            this.Saldoenlinea = 0M;
        }

        /// <summary>
        /// Debe total scoped to GroupHeaderBand16; Text249 is the matching haber total.
        /// </summary>
        public void Text247__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand16,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Final text for the group-16 debe total, built from Text247_Sum after rendering.
        /// </summary>
        public string Text247_GetValue_End(StiComponent sender)
        {
            return this.Text247.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(this.Text247_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text249__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand16,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Final text for the group-16 haber total, built from Text249_Sum.
        /// </summary>
        public string Text249_GetValue_End(StiComponent sender)
        {
            return this.Text249.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(this.Text249_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Absolute debe-minus-haber placeholder, resolved by Text256_GetValue_End from
        /// Text256_Sum1 and Text256_Sum2.
        /// </summary>
        public void Text256__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber)  )}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Same Abs(debe − haber) calculation as Text234_GetValue_End, applied to this component's
        /// two sums.
        /// </summary>
        public string Text256_GetValue_End(StiComponent sender)
        {
            return this.Text256.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)ChangeType(this.Text256_Sum1.GetValue(), typeof(decimal), true) - (decimal)ChangeType(this.Text256_Sum2.GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Label for the per-account total line.
        /// </summary>
        public void Text245__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text245.TextFormat.Format(CheckExcelValue(sender, "Total Cuenta"));
        }

        /// <summary>
        /// Sum with no band argument, so its scope is whatever the Text250_Sum component is
        /// configured with rather than a named group.
        /// </summary>
        public void Text250__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text250_GetValue_End(StiComponent sender)
        {
            return this.Text250.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(this.Text250_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Unscoped haber sum, finished by Text251_GetValue_End.
        /// </summary>
        public void Text251__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text251_GetValue_End(StiComponent sender)
        {
            return this.Text251.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(this.Text251_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Absolute balance placeholder for the report-level totals, resolved from Text252_Sum1 and
        /// Text252_Sum2.
        /// </summary>
        public void Text252__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;
        }

        public string Text252_GetValue_End(StiComponent sender)
        {
            return this.Text252.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)ChangeType(this.Text252_Sum1.GetValue(), typeof(decimal), true) - (decimal)ChangeType(this.Text252_Sum2.GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Label for the grand-total line.
        /// </summary>
        public void Text257__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text257.TextFormat.Format(CheckExcelValue(sender, "Total Informe"));
        }

        /// <summary>
        /// Conditional formatting handler. When Condicion is anything other than 1, the component
        /// is made transparent, borderless and disabled, so it is effectively removed from the
        /// output. When Condicion is 1, the designer settings are left untouched.
        /// </summary>
        private void PorRutVertical_Conditions(object sender, EventArgs e)
        {
            if (this.Condicion != 1)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "ANÁLISIS DE CUENTAS CORRIENTES";
        }

        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, this.sp_Registro_Sel.empresa, true);
        }

        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // N0 formatting inserts group separators and drops decimals. For example, rutemp
            // 12345678 prints as "12,345,678" under a comma-grouping culture, followed by " - "
            // and the check digit digemp.
            e.Value = "Rut: " + ToString(sender, Format("{0:N0}", this.sp_Registro_Sel.rutemp), true) + " - " + ToString(sender, this.sp_Registro_Sel.digemp, true);
        }

        public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins address, commune and city with " - "; each part is converted separately
            // through ToString.
            e.Value = ToString(sender, this.sp_Registro_Sel.diremp, true) + " - " + ToString(sender, this.sp_Registro_Sel.Comuna, true) + " - " + ToString(sender, this.sp_Registro_Sel.ciudad, true);
        }

        public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, this.sp_Registro_Sel.giremp, true);
        }

        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Teléfono:    " + ToString(sender, this.sp_Registro_Sel.fonemp1, true);
        }

        public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Builds the filter line. Both dates use dd.MM.yyyy, and RUTINI and RUTFIN are
            // concatenated as they are. For example, FECINI on 1 March gives "FECHA:01.03.yyyy".
            e.Value = this.Text73.TextFormat.Format(CheckExcelValue(sender, "FECHA:" + Format("{0:dd.MM.yyyy}", this.FECINI) + "  al " + Format("{0:dd.MM.yyyy}", this.FECFIN) + "    RUT: " + this.RUTINI + " Hasta " + this.RUTFIN));
        }

        public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the account range and the business-unit description chosen for the run.
            e.Value = this.Text80.TextFormat.Format(CheckExcelValue(sender, "CUENTAS: " + this.CTAINI + " hasta  " + this.CTAFIN + "   U.NEGOCIOS: " + this.descunineg));
        }

        public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Prints the report's Time value, labelled by Text100's "Emitido el".
            e.Value = this.Text99.TextFormat.Format(CheckExcelValue(sender, this.Time));
        }

        public void Text100__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text100.TextFormat.Format(CheckExcelValue(sender, "Emitido el"));
        }

        /// <summary>
        /// TotalPageCount is only known after every page exists, so the page caption is deferred
        /// and finished by Text101_GetValue_End.
        /// </summary>
        public void Text101__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }

        public string Text101_GetValue_End(StiComponent sender)
        {
            return this.Text101.TextFormat.Format(CheckExcelValue(sender, "Página " + this.PageNumber + " de " + this.TotalPageCount));
        }

        /// <summary>
        /// Group key for the outermost listed grouping: one group per ctacte value. Rows are split
        /// wherever this value changes between consecutive rows.
        /// </summary>
        public void GroupHeaderBand9__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.ctacte;
        }

        public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Rut :";
        }

        public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text106.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisCtaCte.ctacte + "-" + this.sp_conAnalisisCtaCte.digcte));
        }

        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, this.sp_conAnalisisCtaCte.nomcte, true);
        }

        /// <summary>
        /// Group key by account number within each ctacte group.
        /// </summary>
        public void GroupHeaderBand10__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.cuenta;
        }

        public void Text109__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:\r\n";
        }

        public void Text111__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, this.sp_conAnalisisCtaCte.cuenta, true);
        }

        public void Text112__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, this.sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        /// <summary>
        /// Resets the running balance after each account header prints, so Saldo restarts at every
        /// account.
        /// </summary>
        public void GroupHeaderBand10_AfterPrint(object sender, EventArgs e)
        {
            this.Saldoenlinea = 0M;
        }

        /// <summary>
        /// Text113 through Text172 return fixed column captions; several end in "\r\n", which adds
        /// a blank line below the caption.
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
        /// Groups rows by document type inside the account.
        /// </summary>
        public void GroupHeaderBand11__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.tipo_docto;
        }

        /// <summary>
        /// Groups rows by document number; together with GroupHeaderBand12_AfterPrint this makes
        /// Saldo a per-document running balance.
        /// </summary>
        public void GroupHeaderBand12__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.num_docto;
        }

        /// <summary>
        /// Zeroes Saldoenlinea as each document-number header prints, before that document's detail
        /// rows are evaluated.
        /// </summary>
        public void GroupHeaderBand12_AfterPrint(object sender, EventArgs e)
        {
            this.Saldoenlinea = 0M;
        }

        /// <summary>
        /// Prints the movement date through Text144's TextFormat.
        /// </summary>
        public void Text144__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text144.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisCtaCte.fecha));
        }

        /// <summary>
        /// Builds the component's tag from tipo, numero, linea and fecha, separated by " @ ",
        /// without the format flag used for display values. For example, tipo 2, numero 15, linea 3
        /// gives "2 @ 15 @ 3 @ " followed by the date text.
        /// </summary>
        public void Text145__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender, this.sp_conAnalisisCtaCte.tipo, false) + " @ " + ToString(sender, this.sp_conAnalisisCtaCte.numero, false) + " @ " + ToString(sender, this.sp_conAnalisisCtaCte.linea, false) + " @ " + ToString(sender, this.sp_conAnalisisCtaCte.fecha, false);
        }

        public void Text145__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, this.sp_conAnalisisCtaCte.numero, true);
        }

        public void Text146__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Maps the numeric tipo code to a single letter: 1 gives "I", 2 gives "E" and 3 gives
            // "T".
            e.Value = ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(this.sp_conAnalisisCtaCte.tipo == 1L, "I", this.sp_conAnalisisCtaCte.tipo == 2L, "E", this.sp_conAnalisisCtaCte.tipo == 3L, "T"), true);
        }

        public void Text147__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, this.sp_conAnalisisCtaCte.glosa_linea, true);
        }

        public void Text153__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, this.sp_conAnalisisCtaCte.linea, true);
        }

        /// <summary>
        /// Debe amount of the current line; Text149 shows the haber amount next to it.
        /// </summary>
        public void Text148__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text148.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisCtaCte.debe));
        }

        public void Text149__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text149.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisCtaCte.haber));
        }

        /// <summary>
        /// Shows the balance after this row without changing state: the accumulated Saldoenlinea
        /// plus this row's debe minus haber. For example, starting from 0, debe 100 and haber 30
        /// print 70. Text171_AfterPrint must then add the same 70, or the next row would print a
        /// stale balance.
        /// </summary>
        public void Text171__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text171.TextFormat.Format(CheckExcelValue(sender, (this.Saldoenlinea + ( (this.sp_conAnalisisCtaCte.debe - this.sp_conAnalisisCtaCte.haber) ))));
        }

        /// <summary>
        /// Commits the row's net movement to the running balance after printing. Continuing the
        /// example, the next row with haber 50 prints 20, because 70 + (0 − 50) = 20.
        /// </summary>
        public void Text171_AfterPrint(object sender, EventArgs e)
        {
            this.Saldoenlinea += this.sp_conAnalisisCtaCte.debe - this.sp_conAnalisisCtaCte.haber;
        }
    }
}
