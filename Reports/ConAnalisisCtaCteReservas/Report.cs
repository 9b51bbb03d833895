/*
 * Event handlers for a Stimulsoft report over the sp_conAnalisisCtaCte rows, with a heading built
 * from sp_Registro_Sel and report variables. Group headers nest the rows by uni_negocio, ctacte,
 * cuenta, tipo_docto and num_docto. Each detail row shows its debit, credit and a running balance
 * kept in the shared Saldoenlinea field. Text207 adds to that balance after each row prints, and
 * group header and footer AfterPrint handlers set it back to zero. Debit and credit totals are
 * deferred: a _GetValue handler returns an expression, and the matching _GetValue_End method
 * formats the figure held by the component's Sum totals.
 */
namespace Reports
{
    using System;
    using System.Drawing;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Components.TextFormats;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Engine;
    using Stimulsoft.Report.Events;
    
    
    public partial class Report : StiReport
    {
        
        /// <summary>
        /// Puts the row's tooltipdoc text into the tooltip; the false flag passed to ToString
        /// differs from the true used by the visible text handlers.
        /// </summary>
        public void Text174__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        
        /// <summary>
        /// Condition for the due-date cell: it acts only when vencimiento, converted to DateTime,
        /// equals the fixed DateTime built in the test. In that case it restyles the cell and then
        /// sets Enabled to false.
        /// </summary>
        private void Text175_Conditions(object sender, System.EventArgs e)
        {
            // ChangeType turns the column value into a DateTime before the equality test, so a
            // column of another type is compared after conversion.
            if ((((System.DateTime)(StiReport.ChangeType(this.sp_conAnalisisCtaCte.vencimiento, typeof(System.DateTime), true))) == new System.DateTime(1900, 1, 1, 0, 0, 0, 0))) {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                // The new font and colours are set before Enabled is cleared, so they only matter
                // if something draws the component while it is disabled.
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        /// <summary>
        /// Formats the due date with the cell's own TextFormat; Text175_Conditions may still
        /// disable this cell for the same row.
        /// </summary>
        public void Text175__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text175.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.vencimiento));
        }
        
        /// <summary>
        /// Sets the running balance back to zero once this group footer has printed, so the next
        /// group's first row starts from nothing.
        /// </summary>
        public void GroupFooterBand9_AfterPrint(object sender, System.EventArgs e)
        {
            this.Saldoenlinea = ((decimal)(0));
        }
        
        /// <summary>
        /// Puts the Sum expression text into the cell for the GroupHeaderBand10 group and sets
        /// StoreToPrinted, so the engine keeps this component and fills in the number later through
        /// Text160_GetValue_End.
        /// </summary>
        public void Text160__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand10,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Runs once the group total is known: it converts the figure held by Text160_Sum to
        /// decimal and formats it with Text160's TextFormat.
        /// </summary>
        public string Text160_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text160.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text160_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Same deferred pattern as Text160, but it totals haber (credit) for the GroupHeaderBand10
        /// group; the value is resolved in Text161_GetValue_End.
        /// </summary>
        public void Text161__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand10,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text161_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text161.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text161_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// The expression gives the absolute difference between total debit and total credit, so
        /// the sign is lost. For example, debe 1500 and haber 2000 give Abs(-500), which shows as
        /// 500.
        /// </summary>
        public void Text176__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Reads the two totals held by Text176_Sum1 (debit) and Text176_Sum2 (credit), subtracts
        /// credit from debit, takes the absolute value and formats it.
        /// </summary>
        public string Text176_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text176.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)(StiReport.ChangeType(this.Text176_Sum1.GetValue(), typeof(decimal), true)) - (decimal)(StiReport.ChangeType(this.Text176_Sum2.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text159__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text159.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }
        
        /// <summary>
        /// Label that joins "Total " and the report's identificadorEmp variable.
        /// </summary>
        public void Text163__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text163.TextFormat.Format(this.CheckExcelValue(sender,  (string.Concat("Total ", this.identificadorEmp))));
        }
        
        /// <summary>
        /// Deferred debit total over the GroupHeaderBand9 group rather than GroupHeaderBand10; it
        /// is completed by Text164_GetValue_End.
        /// </summary>
        public void Text164__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Converts the GroupHeaderBand9 debit total from Text164_Sum to decimal before formatting.
        /// </summary>
        public string Text164_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text164.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text164_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Deferred credit total over the GroupHeaderBand9 group, completed by
        /// Text165_GetValue_End.
        /// </summary>
        public void Text165__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text165_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text165.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text165_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Same absolute debit-minus-credit expression as Text176; it differs only in spacing and
        /// in the total components it reads.
        /// </summary>
        public void Text177__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Combines Text177_Sum1 and Text177_Sum2 as Abs(debit − credit). Debit 300 and credit 100
        /// give 200, and so do debit 100 and credit 300.
        /// </summary>
        public string Text177_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text177.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)(StiReport.ChangeType(this.Text177_Sum1.GetValue(), typeof(decimal), true)) - (decimal)(StiReport.ChangeType(this.Text177_Sum2.GetValue(), typeof(decimal), true)))));
        }
        
        public void Text167__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text167.TextFormat.Format(this.CheckExcelValue(sender, "Total Informe"));
        }
        
        /// <summary>
        /// The expression names no band, so it totals debe over the sp_conAnalisisCtaCte source;
        /// the figure comes back through Text168_GetValue_End.
        /// </summary>
        public void Text168__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text168_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text168.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text168_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Credit counterpart of Text168, totalling haber over the data source; resolved in
        /// Text169_GetValue_End.
        /// </summary>
        public void Text169__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text169_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text169.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text169_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Absolute debit-minus-credit expression for the report total line, finished by
        /// Text178_GetValue_End.
        /// </summary>
        public void Text178__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber))}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Builds the report-wide absolute balance from Text178_Sum1 and Text178_Sum2 in the same
        /// way as the group-level versions.
        /// </summary>
        public string Text178_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text178.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)(StiReport.ChangeType(this.Text178_Sum1.GetValue(), typeof(decimal), true)) - (decimal)(StiReport.ChangeType(this.Text178_Sum2.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Group condition: a new GroupHeaderBand21 group starts whenever uni_negocio changes from
        /// one row to the next.
        /// </summary>
        public void GroupHeaderBand21__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.uni_negocio;
        }
        
        public void Text318__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocios:\r\n";
        }
        
        public void Text319__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.descripcion, true);
        }
        
        /// <summary>
        /// Condition for the PorUniNegVertical component: when the Condicion variable is anything
        /// other than 4, it clears the brush and border and disables the component.
        /// </summary>
        private void PorUniNegVertical_Conditions(object sender, System.EventArgs e)
        {
            // Only the value 4 leaves the component enabled and styled as designed.
            if ((this.Condicion != 4)) {
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text124__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.titulo, true);
        }
        
        public void Text138__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_Registro_Sel.empresa, true);
        }
        
        /// <summary>
        /// Joins identificadorEmp, rutemp and digemp as "id: number - digit". The "{0:N0}" format
        /// adds group separators and drops decimals, so 12345678 shows as 12,345,678 under a
        /// culture that uses commas.
        /// </summary>
        public void Text139__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = (this.ToString(sender, this.identificadorEmp, true) 
                        + (": " 
                        + (this.ToString(sender, this.Format("{0:N0}", this.sp_Registro_Sel.rutemp), true) 
                        + (" - " 
                        + this.ToString(sender, this.sp_Registro_Sel.digemp, true)))));
        }
        
        /// <summary>
        /// Address line made of diremp, Comuna and ciudad, separated by " - "; empty parts still
        /// keep their separators.
        /// </summary>
        public void Text152__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = (this.ToString(sender, this.sp_Registro_Sel.diremp, true) 
                        + (" - " 
                        + (this.ToString(sender, this.sp_Registro_Sel.Comuna, true) 
                        + (" - " 
                        + this.ToString(sender, this.sp_Registro_Sel.ciudad, true)))));
        }
        
        public void Text156__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_Registro_Sel.giremp, true);
        }
        
        public void Text162__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ("Teléfono:    " + this.ToString(sender, this.sp_Registro_Sel.fonemp1, true));
        }
        
        /// <summary>
        /// Heading that shows the FECINI to FECFIN date range in day.month.year form with dots,
        /// then the identificadorEmp label and the RUTINI to RUTFIN range.
        /// </summary>
        public void Text166__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text166.TextFormat.Format(this.CheckExcelValue(sender,  (((((("FECHA:" + this.Format("{0:dd.MM.yyyy}", this.FECINI)) 
                        + ("  al " + this.Format("{0:dd.MM.yyyy}", this.FECFIN))) 
                        + ("    " + this.identificadorEmp)) 
                        + (": " + this.RUTINI)) 
                        + (" Hasta " + this.RUTFIN)))));
        }
        
        /// <summary>
        /// Heading with the CTAINI to CTAFIN account range and the descunineg description.
        /// </summary>
        public void Text170__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text170.TextFormat.Format(this.CheckExcelValue(sender,  (((((("CUENTAS: " + this.CTAINI) 
                        + (" hasta  " + this.CTAFIN)) 
                        + ("   U.NEGOCIOS: " + this.descunineg)) 
                        + ("" + "")) 
                        + ("")))));
        }
        
        /// <summary>
        /// Shows the report's Time value through the cell's TextFormat, next to the "Emitido el"
        /// label from Text180.
        /// </summary>
        public void Text179__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text179.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }
        
        public void Text180__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text180.TextFormat.Format(this.CheckExcelValue(sender, "Emitido el"));
        }
        
        /// <summary>
        /// Page text is deferred because TotalPageCount is only known after the whole report is
        /// built; StoreToPrinted keeps the component so Text181_GetValue_End can fill it in.
        /// </summary>
        public void Text181__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Builds "Página n de m" from PageNumber and TotalPageCount and formats it.
        /// </summary>
        public string Text181_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text181.TextFormat.Format(this.CheckExcelValue(sender,  ((("Página " 
                        + (this.PageNumber + " de ")) 
                        + this.TotalPageCount))));
        }
        
        /// <summary>
        /// Group condition keyed on uni_negocio, the same key as GroupHeaderBand21; the two bands
        /// feed separate header components.
        /// </summary>
        public void GroupHeaderBand22__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.uni_negocio;
        }
        
        public void Text223__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocios:\r\n";
        }
        
        public void Text224__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.descripcion, true);
        }
        
        /// <summary>
        /// Group condition on ctacte: each change of that value opens a new group.
        /// </summary>
        public void GroupHeaderBand13__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.ctacte;
        }
        
        public void Text182__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = (this.ToString(sender, this.identificadorEmp, true) + ":");
        }
        
        /// <summary>
        /// Shows the ctacte value joined to digcte by a hyphen, formatted with Text183's
        /// TextFormat.
        /// </summary>
        public void Text183__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text183.TextFormat.Format(this.CheckExcelValue(sender,  ((this.sp_conAnalisisCtaCte.ctacte + "-") 
                        + this.sp_conAnalisisCtaCte.digcte)));
        }
        
        public void Text184__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.nomcte, true);
        }
        
        /// <summary>
        /// Group condition on cuenta; its AfterPrint handler below resets the running balance for
        /// every new account.
        /// </summary>
        public void GroupHeaderBand14__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.cuenta;
        }
        
        public void Text185__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:\r\n";
        }
        
        public void Text186__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.cuenta, true);
        }
        
        public void Text187__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.NombreCuenta, true);
        }
        
        /// <summary>
        /// The balance is reset after this header prints, so each account's detail rows start their
        /// running balance at zero.
        /// </summary>
        public void GroupHeaderBand14_AfterPrint(object sender, System.EventArgs e)
        {
            this.Saldoenlinea = ((decimal)(0));
        }
        
        public void Text188__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número";
        }
        
        public void Text189__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha\r\n";
        }
        
        public void Text190__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "T";
        }
        
        public void Text191__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }
        
        public void Text192__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }
        
        public void Text193__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }
        
        public void Text194__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
        }
        
        public void Text195__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Venc.\r\n";
        }
        
        public void Text196__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número\r\n";
        }
        
        public void Text197__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }
        
        public void Text198__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }
        
        public void Text199__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }
        
        public void Text325__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad";
        }
        
        /// <summary>
        /// Group condition on tipo_docto, which sits inside the cuenta group.
        /// </summary>
        public void GroupHeaderBand15__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.tipo_docto;
        }
        
        /// <summary>
        /// Group condition on num_docto; with GroupHeaderBand16_AfterPrint, this makes the running
        /// balance restart for each document number.
        /// </summary>
        public void GroupHeaderBand16__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.sp_conAnalisisCtaCte.num_docto;
        }
        
        /// <summary>
        /// Resets Saldoenlinea after each document-number header, so the balance shown in Text207
        /// covers only the rows of one document.
        /// </summary>
        public void GroupHeaderBand16_AfterPrint(object sender, System.EventArgs e)
        {
            this.Saldoenlinea = ((decimal)(0));
        }
        
        public void Text200__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text200.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.fecha));
        }
        
        /// <summary>
        /// The tag joins Tipo, numero, linea and fecha with " @ " as separators, using the
        /// unformatted ToString flag, so something reading the tag can split it on " @ ".
        /// </summary>
        public void Text201__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ((object)((this.ToString(sender, this.sp_conAnalisisCtaCte.Tipo, false)
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.numero, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.linea, false) 
                        + (" @ " 
                        + this.ToString(sender, this.sp_conAnalisisCtaCte.fecha, false)))))))));
        }
        
        public void Text201__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.numero, true);
        }
        
        /// <summary>
        /// Maps Tipo 1 to "I", 2 to "E" and 3 to "T"; the Switch covers only these three values.
        /// </summary>
        public void Text202__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, StiFunctionsProgrammingShortcut.@Switch(this.sp_conAnalisisCtaCte.Tipo ==  1, "I", this.sp_conAnalisisCtaCte.Tipo ==  2, "E", this.sp_conAnalisisCtaCte.Tipo == 3, "T"), true);
        }
        
        public void Text203__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.glosa_linea, true);
        }
        
        public void Text204__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.linea, true);
        }
        
        public void Text205__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text205.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.debe));
        }
        
        public void Text206__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text206.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.haber));
        }
        
        /// <summary>
        /// Shows the balance after this row as Saldoenlinea + (debe − haber). The field itself does
        /// not change here, because Text207_AfterPrint adds to it once the row has printed. For
        /// example, with a balance of 0 and a row with debe 100 and haber 0, the row shows 100.
        /// </summary>
        public void Text207__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text207.TextFormat.Format(this.CheckExcelValue(sender,  (this.Saldoenlinea + (this.sp_conAnalisisCtaCte.debe - this.sp_conAnalisisCtaCte.haber))));
        }
        
        /// <summary>
        /// Adds this row's debe − haber to the running balance after printing, so the next row's
        /// Text207 starts from it. Continuing the example, a stored 100 followed by a row with
        /// haber 30 shows 70. If GetValue ran twice for one row without this in between, both runs
        /// would show the same figure.
        /// </summary>
        public void Text207_AfterPrint(object sender, System.EventArgs e)
        {
            this.Saldoenlinea = (this.Saldoenlinea + (this.sp_conAnalisisCtaCte.debe - this.sp_conAnalisisCtaCte.haber));
        }
        
        /// <summary>
        /// The tag starts with the literal "OPENDOC", followed by sistema, ctacte, tipo_docto and
        /// num_docto separated by " @ ". It is built with the unformatted ToString flag so the raw
        /// values stay intact.
        /// </summary>
        public void Text208__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ((object)(("OPENDOC @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.sistema, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.ctacte, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.tipo_docto, false) 
                        + (" @ " 
                        + this.ToString(sender, this.sp_conAnalisisCtaCte.num_docto, false))))))))));
        }
        
        public void Text208__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.tipo_docto, true);
        }
        
        /// <summary>
        /// The tooltip text comes from tooltipdoc, the same column used by Text174 and Text209.
        /// </summary>
        public void Text208__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ((object)(this.ToString(sender, this.sp_conAnalisisCtaCte.tooltipdoc, false)));
        }
        
        /// <summary>
        /// Builds the same "OPENDOC" tag as Text208, so the document-type cell and the
        /// document-number cell carry identical tags.
        /// </summary>
        public void Text209__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ((object)(("OPENDOC @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.sistema, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.ctacte, false) 
                        + (" @ " 
                        + (this.ToString(sender, this.sp_conAnalisisCtaCte.tipo_docto, false) 
                        + (" @ " 
                        + this.ToString(sender, this.sp_conAnalisisCtaCte.num_docto, false))))))))));
        }
        
        public void Text209__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisCtaCte.num_docto, true);
        }
        
        public void Text209__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ((object)(this.ToString(sender, this.sp_conAnalisisCtaCte.tooltipdoc, false)));
        }
        
        /// <summary>
        /// Same rule as Text175_Conditions, applied to the detail-row due date: when vencimiento
        /// converts to the fixed DateTime, the cell is restyled and disabled.
        /// </summary>
        private void Text210_Conditions(object sender, System.EventArgs e)
        {
            if ((((System.DateTime)(StiReport.ChangeType(this.sp_conAnalisisCtaCte.vencimiento, typeof(System.DateTime), true))) == new System.DateTime(1900, 1, 1, 0, 0, 0, 0))) {
                ((IStiTextBrush)(sender)).TextBrush = new StiSolidBrush(System.Drawing.Color.Red);
                ((IStiBrush)(sender)).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
                StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), StiConditionPermissions.All);
                ((IStiBorder)(sender)).Border = ((StiBorder)(((IStiBorder)(sender)).Border.Clone()));
                ((IStiBorder)(sender)).Border.Side = StiBorderSides.None;
                ((StiComponent)(sender)).Enabled = false;
            }
        }
        
        /// <summary>
        /// Formats vencimiento for the detail row; Text210_Conditions decides whether the cell
        /// stays enabled.
        /// </summary>
        public void Text210__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text210.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.vencimiento));
        }
        
        public void Text225__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text225.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisCtaCte.descripcion));
        }
        
        /// <summary>
        /// Another reset point for Saldoenlinea, run after the GroupFooterBand13 footer prints.
        /// </summary>
        public void GroupFooterBand13_AfterPrint(object sender, System.EventArgs e)
        {
            this.Saldoenlinea = ((decimal)(0));
        }
        
        public void Text214__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text214.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }
        
        /// <summary>
        /// Deferred debit total over the GroupHeaderBand10 group, the same expression as Text160 in
        /// a second footer; completed by Text211_GetValue_End.
        /// </summary>
        public void Text211__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand10,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Converts the figure held by Text211_Sum to decimal and formats it with Text211's
        /// TextFormat.
        /// </summary>
        public string Text211_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text211.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text211_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Deferred credit total over the GroupHeaderBand10 group, completed by
        /// Text212_GetValue_End.
        /// </summary>
        public void Text212__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand10,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text212_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text212.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text212_Sum.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Absolute debit-minus-credit expression for this footer; Text213_GetValue_End computes it
        /// from two separate totals.
        /// </summary>
        public void Text213__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Reads Text213_Sum1 as debit and Text213_Sum2 as credit and returns the formatted
        /// absolute difference, so a negative balance shows without its sign.
        /// </summary>
        public string Text213_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text213.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)(StiReport.ChangeType(this.Text213_Sum1.GetValue(), typeof(decimal), true)) - (decimal)(StiReport.ChangeType(this.Text213_Sum2.GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Footer label joining "Total " with identificadorEmp, the same as Text163.
        /// </summary>
        public void Text215__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text215.TextFormat.Format(this.CheckExcelValue(sender,  (string.Concat("Total ", this.identificadorEmp))));
        }
        
        /// <summary>
        /// Deferred debit total over the GroupHeaderBand9 group, with StoreToPrinted set so the
        /// engine fills in the number once the group has been summed.
        /// </summary>
        public void Text216__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
    }
}
