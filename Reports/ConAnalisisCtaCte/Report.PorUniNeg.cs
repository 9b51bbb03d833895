/*
 * Supplies the handlers that a Stimulsoft report calls while it renders ledger lines from
 * sp_conAnalisisCtaCte with their debe and haber totals. The page header text comes from report
 * variables and the sp_Registro_Sel record. The GroupHeaderBand__GetValue methods return the keys
 * on which bands break, and the row cells read fields of the current row. Totals are written as
 * deferred "#%#" expressions with StoreToPrinted set, and the matching _GetValue_End methods later
 * format the finished aggregate values. The shared field Saldoenlinea carries a running balance
 * from row to row: Text235 displays it, Text235_AfterPrint advances it, and several band
 * AfterPrint handlers set it back to zero.
 */
namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region StiReport Designer generated code - do not modify
		#region Methods
        /// <summary>
        /// Puts the expression text in place of a number and sets StoreToPrinted so the printed
        /// component keeps it. Text55_GetValue_End then produces the real value from the
        /// Text55_Sum1 and Text55_Sum2 aggregates.
        /// </summary>
        public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Converts both aggregates to decimal and returns the absolute difference. Debe 500 with
        /// haber 800 prints 300, and so does debe 800 with haber 500, so the printed figure never
        /// shows which side is larger.
        /// </summary>
        public string Text55_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text55.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(this.Text55_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(this.Text55_Sum2.GetValue(), typeof(decimal), true))));

        }

        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Builds a label from identificadorEmp, for example "Total " followed by that
            // variable's text, and passes it through CheckExcelValue and the component's
            // TextFormat.
            e.Value = this.Text34.TextFormat.Format(this.CheckExcelValue(sender, "Total " + identificadorEmp));
        }
        
        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Passing GroupHeaderBand1 as the first argument limits the sum to the rows of the
            // current group of that band, so the total starts again with each group instead of
            // covering the whole report.
            e.Value = @"#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text31_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Text31_Sum holds the debe aggregate named in the expression above. ChangeType with
            // true converts the value to decimal before the component's TextFormat formats it.
            return this.Text31.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text31_Sum.GetValue(), typeof(decimal), true)));

        }

        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{Sum(GroupHeaderBand1,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text32_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // This is the haber counterpart of Text31_GetValue_End and reads Text32_Sum in the
            // same way.
            return this.Text32.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text32_Sum.GetValue(), typeof(decimal), true)));

        }

        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Uses the same absolute-difference expression as Text55. Text33_GetValue_End computes
            // it from Text33_Sum1 minus Text33_Sum2.
            e.Value = @"#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;
        }
        
        public string Text33_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text33.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(this.Text33_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(this.Text33_Sum2.GetValue(), typeof(decimal), true))));

        }

        public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text70.TextFormat.Format(this.CheckExcelValue(sender, "Total Informe"));
        }
        
        public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The sum has no group argument, so its scope is not tied to a group band, unlike the
            // totals that name GroupHeaderBand1, GroupHeaderBand18 or GroupHeaderBand21.
            e.Value = @"#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text71_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Formats the finished debe sum held in Text71_Sum.
            return this.Text71.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text71_Sum.GetValue(), typeof(decimal), true)));

        }

        public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text72_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text72.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text72_Sum.GetValue(), typeof(decimal), true)));

        }

        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber))}";
            e.StoreToPrinted = true;
        }
        
        public string Text74_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Computes the absolute value of debe minus haber. For example, Text74_Sum1 = 1200 and
            // Text74_Sum2 = 450 print 750.
            return this.Text74.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(this.Text74_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(this.Text74_Sum2.GetValue(), typeof(decimal), true))));
        }

        #endregion
		#region Conditions
        /// <summary>
        /// Runs as a component condition. For any Condicion other than 5 the component gets a
        /// transparent fill, no border sides, and is disabled, so only when Condicion is 5 does it
        /// keep its designed look and stay enabled.
        /// </summary>
        private void PorUniNeg_Conditions(object sender, System.EventArgs e)
        {
            if (Condicion != 5)
            {
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = ((Stimulsoft.Base.Drawing.StiBrush)(new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent)));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }
		#endregion

        #region Events
        
        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Passing true to ToString hands the sender to Stimulsoft's conversion of titulo for
            // display.
            e.Value = this.ToString(sender, titulo, true);
        }
        
        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Both FECINI and FECFIN are formatted as day.month.four-digit-year with dots. They
            // are joined with the RUTINI to RUTFIN range, which is labeled by identificadorEmp.
            e.Value = this.Text40.TextFormat.Format(this.CheckExcelValue(sender, "FECHA:" + this.Format("{0:dd.MM.yyyy}", FECINI) + "  al " + this.Format("{0:dd.MM.yyyy}", FECFIN) + "    " + identificadorEmp + ": " + RUTINI + " Hasta " + RUTFIN));
        }
        
        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the CTAINI to CTAFIN range together with descunineg, the text printed after
            // "U.NEGOCIOS:".
            e.Value = this.Text42.TextFormat.Format(this.CheckExcelValue(sender, "CUENTAS: " + CTAINI + " hasta  " + CTAFIN + "   U.NEGOCIOS: " + descunineg));
        }
       
        public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.empresa, true);
        }
        
        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The N0 format prints rutemp with no decimals and with the current culture's group
            // separators. digemp follows after " - ".
            e.Value = this.ToString(sender, identificadorEmp, true) + ": " + this.ToString(sender, this.Format("{0:N0}", sp_Registro_Sel.rutemp), true) + " - " + this.ToString(sender, sp_Registro_Sel.digemp, true);
        }
        
        public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins diremp, Comuna and ciudad from sp_Registro_Sel with " - " between them.
            e.Value = this.ToString(sender, sp_Registro_Sel.diremp, true) + " - " + this.ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + this.ToString(sender, sp_Registro_Sel.ciudad, true);
        }
        
        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_Registro_Sel.giremp, true);
        }
        
        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Teléfono:    " + this.ToString(sender, sp_Registro_Sel.fonemp1, true);
        }
        
        public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Time is passed through CheckExcelValue and the component's TextFormat, so the
            // printed form depends on that format.
            e.Value = this.Text75.TextFormat.Format(this.CheckExcelValue(sender, Time));
        }
        
        public void Text76__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text76.TextFormat.Format(this.CheckExcelValue(sender, "Emitido el"));
        }
        
        public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // TotalPageCount is only known once every page has been rendered. The text is
            // therefore stored as an expression and finished in Text79_GetValue_End.
            e.Value = @"#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;
        }
        
        public string Text79_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Builds the final "Página n de m" string from PageNumber and TotalPageCount once
            // rendering is complete.
            return this.Text79.TextFormat.Format(this.CheckExcelValue(sender, "Página " + PageNumber + " de " + TotalPageCount));

        }

        public void GroupHeaderBand21__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Group key for GroupHeaderBand21. Stimulsoft starts a new group whenever this value
            // differs from the previous row's, so rows must arrive ordered by uni_negocio to get
            // one group per unit.
            e.Value = sp_conAnalisisCtaCte.uni_negocio;
        }

        public void Text260__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocios:\r\n";
        }
        
        public void Text261__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the current row's descripcion under the "Unidad de Negocios:" label of
            // Text260.
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.descripcion, true);
        }
        
        public void GroupHeaderBand17__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Group key for GroupHeaderBand17. A change in ctacte between consecutive rows opens a
            // new group.
            e.Value = sp_conAnalisisCtaCte.ctacte;
        }
        
        public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Rut :";
        }
        
        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins ctacte and digcte with a hyphen, for example 12345 and 6 become "12345-6".
            e.Value = this.Text108.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.ctacte + "-" + sp_conAnalisisCtaCte.digcte));
        }
        
        public void Text110__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.nomcte, true);
        }
        
        public void GroupHeaderBand18__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Group key for GroupHeaderBand18, which breaks whenever cuenta changes.
            e.Value = sp_conAnalisisCtaCte.cuenta;
        }
        
        public void Text115__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:\r\n";
        }
        
        public void Text116__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.cuenta, true);
        }
        
        public void Text139__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        public void GroupHeaderBand18_AfterPrint(object sender, System.EventArgs e)
        {
            // Resets the running balance after each cuenta header prints, so the first line under
            // a new cuenta starts from zero.
            Saldoenlinea = 0;
        }

        public void Text140__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número";
        }
        
        public void Text141__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha\r\n";
        }
        
        public void Text150__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "T";
        }
        
        public void Text151__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }
        
        public void Text152__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Glosa";
        }
        
        public void Text156__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }
        
        public void Text162__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#\r\n";
        }
        
        public void Text166__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Venc.\r\n";
        }
        
        public void Text170__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Número\r\n";
        }

        public void Text203__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Doc\r\n";
        }

        public void Text204__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text205__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocio";
        }

        public void Text206__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cod. Uni.";
        }

        public void GroupHeaderBand19__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Group key for GroupHeaderBand19, which breaks when tipo_docto changes.
            e.Value = sp_conAnalisisCtaCte.tipo_docto;
        }

        public void GroupHeaderBand20__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Group key for GroupHeaderBand20, which breaks when num_docto changes.
            e.Value = sp_conAnalisisCtaCte.num_docto;
        }

        public void GroupHeaderBand20_AfterPrint(object sender, System.EventArgs e)
        {
            // Zeroes Saldoenlinea after each num_docto header prints, so the running balance in
            // Text235 covers the lines of one document number at a time.
            Saldoenlinea = 0;
        }

        public void Text210__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Passes fecha through the component's TextFormat, so the printed date layout comes
            // from that format and not from this code.
            e.Value = this.Text210.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.fecha));
        }
        
        public void Text211__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Joins tipo, numero, linea and fecha with " @ " into the cell's tag. ToString is
            // called with false, unlike in the displayed values.
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tipo, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.numero, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.linea, false) + " @ " + this.ToString(sender, sp_conAnalisisCtaCte.fecha, false);
        }
        
        public void Text211__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.numero, true);
        }
        
        public void Text212__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Maps tipo 1 to "I", 2 to "E" and 3 to "T". A tipo outside these three matches no
            // pair in the Switch.
            e.Value = this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(sp_conAnalisisCtaCte.tipo == 1, "I", sp_conAnalisisCtaCte.tipo == 2, "E", sp_conAnalisisCtaCte.tipo == 3, "T"), true);
        }
        
        public void Text213__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.glosa_linea, true);
        }
        
        public void Text219__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the row's own debe. The debe totals come from the Sum expressions of the
            // footer cells.
            e.Value = this.Text219.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.debe));
        }
        
        public void Text222__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text222.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.haber));
        }
        
        public void Text223__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Tag of the form "OPENDOC @ sistema @ ctacte @ tipo_docto @ num_docto". Text224
            // builds the identical string, so the tipo_docto cell and the num_docto cell carry the
            // same tag.
            e.Value = 
                "OPENDOC @ " +
                this.ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " +
                this.ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " +
                this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " +
                this.ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }
        
        public void Text223__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, true);
        }
        
        public void Text223__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Tooltip text comes from the row's tooltipdoc field. Text224 uses the same field, so
            // both document cells show the same tooltip.
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        
        public void Text224__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = 
                "OPENDOC @ " +
                this.ToString(sender, sp_conAnalisisCtaCte.sistema, false) + " @ " +
                this.ToString(sender, sp_conAnalisisCtaCte.ctacte, false) + " @ " +
                this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false) + " @ " +
                this.ToString(sender, sp_conAnalisisCtaCte.num_docto, false);
        }
        
        public void Text224__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.num_docto, true);
        }
        
        public void Text224__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false);
        }
        
        private void Text226_Conditions(object sender, System.EventArgs e)
        {
            // Converts vencimiento to DateTime and compares it with midnight, 1 January 1900. Only
            // rows holding exactly that value are restyled and disabled; any other date keeps the
            // designed look.
            if ((System.DateTime)StiReport.ChangeType(sp_conAnalisisCtaCte.vencimiento, typeof(System.DateTime), true) == new System.DateTime(1900, 1, 1, 0, 0, 0, 0))
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = ((Stimulsoft.Base.Drawing.StiBrush)(new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red)));
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = ((Stimulsoft.Base.Drawing.StiBrush)(new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent)));
                // StiConditionPermissions.All lets the whole Arial 8 font apply to the component,
                // not just selected font properties.
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }
        
        public void Text226__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The non-matching case of Text226_Conditions prints vencimiento through the
            // component's TextFormat.
            e.Value = this.Text226.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.vencimiento));
        }
        
        public void Text231__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, sp_conAnalisisCtaCte.linea, true);
        }
        
        public void Text235__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the balance including the current line, before Text235_AfterPrint adds it to
            // Saldoenlinea. Starting from 0, a line with debe 100 and haber 0 shows 100, and a
            // following line with debe 0 and haber 30 shows 70.
            e.Value = this.Text235.TextFormat.Format(this.CheckExcelValue(sender, Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber)));
        }

        public void Text235_AfterPrint(object sender, System.EventArgs e)
        {
            // Must run after Text235__GetValue for the same row; otherwise the line's amount would
            // be counted twice in the display. Continuing the example, Saldoenlinea goes 0 to 100
            // to 70.
            Saldoenlinea = Saldoenlinea + (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber);
        }

        public void Text236__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text236.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.descripcion));
        }

        public void Text238__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text238.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.uni_negocio));
        }

        public void GroupFooterBand17_AfterPrint(object sender, System.EventArgs e)
        {
            // Resets the running balance after the ctacte group footer prints, so the next group's
            // lines do not inherit the previous balance.
            Saldoenlinea = 0;
        }

        public void Text239__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text239.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }
        
        public void Text240__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe total for the account footer, scoped to the GroupHeaderBand18 group.
            e.Value = @"#%#{Sum(GroupHeaderBand18,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text240_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Formats the debe aggregate of the GroupHeaderBand18 group held in Text240_Sum.
            return this.Text240.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text240_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text241__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Haber total for the same GroupHeaderBand18 scope used by Text240, read back through
            // Text241_Sum.
            e.Value = @"#%#{Sum(GroupHeaderBand18,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text241_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text241.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text241_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text242__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This expression has no group argument, while its neighbours Text240 and Text241 are
            // scoped to GroupHeaderBand18. Text242_GetValue_End returns the absolute difference of
            // its two aggregates.
            e.Value = @"#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }
        
        public string Text242_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Absolute difference of Text242_Sum1 and Text242_Sum2. For example, 300 and 1000
            // print 700.
            return this.Text242.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(this.Text242_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(this.Text242_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text244__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text244.TextFormat.Format(this.CheckExcelValue(sender, "Total " + identificadorEmp));
        }
        
        public void Text246__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe total of one holder: Text246_Sum is reset in GroupHeaderBand17__BeginRender,
            // whatever group is named here.
            e.Value = @"#%#{Sum(GroupHeaderBand21,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text246_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Formats the aggregate held in Text246_Sum after converting it to decimal.
            return this.Text246.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text246_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text248__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Haber counterpart of Text246, using the same GroupHeaderBand21 argument and finished
            // by Text248_GetValue_End.
            e.Value = @"#%#{Sum(GroupHeaderBand21,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text248_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text248.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text248_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text253__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;
        }
        
        public string Text253_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Absolute difference of Text253_Sum1 and Text253_Sum2, formatted the same way as the
            // other balance totals.
            return this.Text253.TextFormat.Format(this.CheckExcelValue(sender, System.Math.Abs((decimal)StiReport.ChangeType(this.Text253_Sum1.GetValue(), typeof(decimal), true) - (decimal)StiReport.ChangeType(this.Text253_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text262__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text262.TextFormat.Format(this.CheckExcelValue(sender, "Total Unidad de Negocios"));
        }
        
        public void Text263__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Debe total scoped to GroupHeaderBand21 for the "Total Unidad de Negocios" footer,
            // whose label comes from Text262.
            e.Value = @"#%#{Sum(GroupHeaderBand21,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;
        }
        
        public string Text263_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text263.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text263_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text264__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Haber total for the same GroupHeaderBand21 scope, finished by Text264_GetValue_End.
            e.Value = @"#%#{Sum(GroupHeaderBand21,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;
        }
        
        public string Text264_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text264.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text264_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text265__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Both sums name GroupHeaderBand21, so the difference covers one uni_negocio group.
            // For example, debe 2000 and haber 2500 inside a unit give 500.
            e.Value = @"#%#{ Abs( Sum(GroupHeaderBand21, sp_conAnalisisCtaCte.debe)-Sum(GroupHeaderBand21, sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;
        }

		#endregion Events
        #endregion StiReport Designer generated code
	}
}
