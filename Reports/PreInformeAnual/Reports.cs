/*
 * Fills the text cells of a Stimulsoft report from the current preCargaValores row, which carries
 * twelve pairs of pres and real fields (ene through dic) plus grupo and nomgrupo. Each GetValue
 * handler writes e.Value for one cell: single values, pres minus real differences, percentage
 * variations, row totals over the twelve pairs, and fixed column labels. Numeric results go
 * through the base CheckExcelValue and then the cell's own TextFormat. Conditions handlers restyle
 * and disable a percentage cell when that pair's pres is zero, the same field the matching
 * percentage divides by. Grand totals use a two-step pattern: a GetValue handler stores a deferred
 * Sum placeholder, and a matching _GetValue_End method later formats the Text##_Sum aggregate.
 */
namespace Reports
{
    using System;
    
    
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
	{
        /// <summary>
        /// Conditions handler for the Text84 percentage cell: it acts only when junpres is exactly
        /// zero, the divisor in Text84__GetValue, and otherwise leaves the component with its
        /// designed style.
        /// </summary>
        private void Text84_Conditions(object sender, System.EventArgs e)
        {
            // Exact equality means a very small nonzero junpres still reaches the division; with
            // decimal values, junpres 0.01 and junreal 1 give (0.01 - 1) / 0.01 * 100 = -9900.
            if ((this.preCargaValores.junpres == 0))
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                // The font comes from StiConditionHelper.ApplyFont with
                // StiConditionPermissions.All. The border is cloned before its Side is set to
                // None, so the change is made on this component's own copy. Enabled = false is set
                // last and turns the cell off for this row.
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// Variation of junreal against junpres as a percentage: (junpres - junreal) / junpres *
        /// 100. With decimal values, junpres 200 and junreal 150 give 50 / 200 * 100 = 25, while
        /// junreal 250 gives -25, so a negative result means real is above pres.
        /// </summary>
        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Subtraction comes first, then division, then the multiplication by 100. If these
            // fields were integral, C# would truncate the division (50 / 200 = 0) before scaling,
            // so the field types decide whether fractional percentages survive.
            e.Value = Text84.TextFormat.Format(base.CheckExcelValue(sender, ((this.preCargaValores.junpres - this.preCargaValores.junreal) / this.preCargaValores.junpres * 100)));
        }

        /// <summary>
        /// Same zero-pres rule as Text84_Conditions, here tied to maypres and the Text83 cell.
        /// </summary>
        private void Text83_Conditions(object sender, System.EventArgs e)
        {
            // maypres is the divisor in Text83__GetValue.
            if ((this.preCargaValores.maypres == 0))
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// Percentage variation for the may pair, with the same formula and sign as
        /// Text84__GetValue.
        /// </summary>
        public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // With decimal values, maypres 80 and mayreal 60 give 20 / 80 * 100 = 25.
            e.Value = Text83.TextFormat.Format(base.CheckExcelValue(sender, ((this.preCargaValores.maypres - this.preCargaValores.mayreal) / this.preCargaValores.maypres * 100)));
        }

        /// <summary>
        /// Same zero-pres rule, tied to abrpres and the Text34 cell.
        /// </summary>
        private void Text34_Conditions(object sender, System.EventArgs e)
        {
            // abrpres is the divisor in Text34__GetValue.
            if ((this.preCargaValores.abrpres == 0))
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// Percentage variation for the abr pair; a result of 0 means real equals pres.
        /// </summary>
        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // With decimal values, abrpres 50 and abrreal 75 give -25 / 50 * 100 = -50.
            e.Value = Text34.TextFormat.Format(base.CheckExcelValue(sender, ((this.preCargaValores.abrpres - this.preCargaValores.abrreal) / this.preCargaValores.abrpres * 100)));
        }

        /// <summary>
        /// Same zero-pres rule, tied to marpres and the Text32 cell.
        /// </summary>
        private void Text32_Conditions(object sender, System.EventArgs e)
        {
            // marpres is the divisor in Text32__GetValue.
            if ((this.preCargaValores.marpres == 0))
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// Percentage variation for the mar pair, computed as in Text84__GetValue.
        /// </summary>
        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text32.TextFormat.Format(base.CheckExcelValue(sender, ((this.preCargaValores.marpres - this.preCargaValores.marreal) / this.preCargaValores.marpres * 100)));
        }

        /// <summary>
        /// Same zero-pres rule, tied to febpres and the Text98 cell.
        /// </summary>
        private void Text98_Conditions(object sender, System.EventArgs e)
        {
            // febpres is the divisor in Text98__GetValue.
            if ((this.preCargaValores.febpres == 0))
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)(sender)).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
                ((Stimulsoft.Report.Components.IStiBrush)(sender)).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border = ((Stimulsoft.Base.Drawing.StiBorder)(((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Clone()));
                ((Stimulsoft.Report.Components.IStiBorder)(sender)).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)(sender)).Enabled = false;
            }
        }

        /// <summary>
        /// Percentage variation for the feb pair, computed as in Text84__GetValue.
        /// </summary>
        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // With decimal values, febpres 400 and febreal 300 give 100 / 400 * 100 = 25.
            e.Value = Text98.TextFormat.Format(base.CheckExcelValue(sender, ((this.preCargaValores.febpres - this.preCargaValores.febreal) / this.preCargaValores.febpres * 100)));
        }

        /// <summary>
        /// grupo goes through the base ToString helper instead of TextFormat, so no numeric
        /// formatting is applied to it.
        /// </summary>
        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, this.preCargaValores.grupo, true);
        }

        /// <summary>
        /// The single-field pres cells each pass one field through CheckExcelValue and then the
        /// cell's own TextFormat; the cell name and the field it reads must match when one is
        /// edited.
        /// </summary>
        public void DatapreCargaValores_enepres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // enepres is also the first term of the Text25 total and of the Text82 difference
            // total.
            e.Value = DatapreCargaValores_enepres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.enepres));
        }

        public void DatapreCargaValores_febpres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_febpres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.febpres));
        }

        public void DatapreCargaValores_marpres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_marpres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.marpres));
        }

        public void DatapreCargaValores_abrpres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_abrpres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.abrpres));
        }

        public void DatapreCargaValores_maypres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_maypres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.maypres));
        }

        public void DatapreCargaValores_junpres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // junpres is the same value Text84_Conditions tests for zero, so this cell can show 0
            // while the percentage cell is disabled.
            e.Value = DatapreCargaValores_junpres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.junpres));
        }

        public void DatapreCargaValores_julpres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_julpres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.julpres));
        }

        public void DatapreCargaValores_agopres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_agopres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.agopres));
        }

        public void DatapreCargaValores_seppres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_seppres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.seppres));
        }

        public void DatapreCargaValores_octpres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_octpres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.octpres));
        }

        public void DatapreCargaValores_novpres__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_novpres.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.novpres));
        }

        /// <summary>
        /// Despite its name, Text2 shows dicpres in the same way as the DatapreCargaValores_*pres
        /// cells.
        /// </summary>
        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text2.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.dicpres));
        }

        /// <summary>
        /// The real cells mirror the pres cells: one field each, passed through CheckExcelValue and
        /// TextFormat.
        /// </summary>
        public void DatapreCargaValores_enereal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // enereal feeds the Text23 total, the Text33 difference and the Text82 difference
            // total.
            e.Value = DatapreCargaValores_enereal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.enereal));
        }

        public void DatapreCargaValores_febreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_febreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.febreal));
        }

        public void DatapreCargaValores_marreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_marreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.marreal));
        }

        public void DatapreCargaValores_abrreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_abrreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.abrreal));
        }

        public void DatapreCargaValores_mayreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_mayreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.mayreal));
        }

        public void DatapreCargaValores_junreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_junreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.junreal));
        }

        public void DatapreCargaValores_julreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_julreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.julreal));
        }

        public void DatapreCargaValores_agoreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_agoreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.agoreal));
        }

        public void DatapreCargaValores_sepreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_sepreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.sepreal));
        }

        public void DatapreCargaValores_octreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_octreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.octreal));
        }

        public void DatapreCargaValores_novreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_novreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.novreal));
        }

        /// <summary>
        /// dicreal is the last of the twelve real cells and the last term in Text23 and Text82.
        /// </summary>
        public void DatapreCargaValores_dicreal__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_dicreal.TextFormat.Format(base.CheckExcelValue(sender, this.preCargaValores.dicreal));
        }

        /// <summary>
        /// This label is passed through CheckExcelValue and Text6's TextFormat, whereas the REAL,
        /// DIF. and VAR% labels are assigned as plain strings with no formatting.
        /// </summary>
        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text6.TextFormat.Format(base.CheckExcelValue(sender, "PRESUP."));
        }

        /// <summary>
        /// Fixed column label assigned directly, without CheckExcelValue or TextFormat.
        /// </summary>
        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "REAL";
        }

        /// <summary>
        /// Row total of the twelve real fields, added left to right from enereal to dicreal; twelve
        /// values of 10 give 120.
        /// </summary>
        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The nested parentheses only fix the order of the additions; removing a term here
            // leaves Text82 still including that pair.
            e.Value = Text23.TextFormat.Format(base.CheckExcelValue(sender, (((((((((((this.preCargaValores.enereal + this.preCargaValores.febreal) 
                        + this.preCargaValores.marreal) 
                        + this.preCargaValores.abrreal) 
                        + this.preCargaValores.mayreal) 
                        + this.preCargaValores.junreal) 
                        + this.preCargaValores.julreal) 
                        + this.preCargaValores.agoreal) 
                        + this.preCargaValores.sepreal) 
                        + this.preCargaValores.octreal) 
                        + this.preCargaValores.novreal) 
                        + this.preCargaValores.dicreal)));
        }

        /// <summary>
        /// Row total of the twelve pres fields in the same order as Text23, so Text25 minus Text23
        /// equals the Text82 value.
        /// </summary>
        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text25.TextFormat.Format(base.CheckExcelValue(sender, (((((((((((this.preCargaValores.enepres + this.preCargaValores.febpres) 
                        + this.preCargaValores.marpres) 
                        + this.preCargaValores.abrpres) 
                        + this.preCargaValores.maypres) 
                        + this.preCargaValores.junpres) 
                        + this.preCargaValores.julpres) 
                        + this.preCargaValores.agopres) 
                        + this.preCargaValores.seppres) 
                        + this.preCargaValores.octpres) 
                        + this.preCargaValores.novpres) 
                        + this.preCargaValores.dicpres)));
        }

        /// <summary>
        /// nomgrupo is rendered like grupo in Text10, through the base ToString helper without
        /// TextFormat.
        /// </summary>
        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, this.preCargaValores.nomgrupo, true);
        }

        /// <summary>
        /// Fixed label for the difference columns.
        /// </summary>
        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "DIF.";
        }

        /// <summary>
        /// Difference for the ene pair, written as -enereal + enepres, which equals enepres -
        /// enereal: enepres 100 and enereal 120 give -20. A negative value means real is above
        /// pres, the same sign convention as the VAR% cells.
        /// </summary>
        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text33.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.enereal + this.preCargaValores.enepres));
        }

        /// <summary>
        /// Same pres-minus-real difference for the feb pair.
        /// </summary>
        public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text70.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.febreal + this.preCargaValores.febpres));
        }

        public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text72.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.marreal + this.preCargaValores.marpres));
        }

        public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Difference for the abr pair: abrpres 50 and abrreal 75 give -25.
            e.Value = Text73.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.abrreal + this.preCargaValores.abrpres));
        }

        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text74.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.mayreal + this.preCargaValores.maypres));
        }

        public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Difference for the jun pair; it is the numerator of the Text84 percentage before
            // division by junpres.
            e.Value = Text75.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.junreal + this.preCargaValores.junpres));
        }

        public void Text76__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text76.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.julreal + this.preCargaValores.julpres));
        }

        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text77.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.agoreal + this.preCargaValores.agopres));
        }

        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text78.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.sepreal + this.preCargaValores.seppres));
        }

        public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text79.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.octreal + this.preCargaValores.octpres));
        }

        public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text80.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.novreal + this.preCargaValores.novpres));
        }

        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Difference for the dic pair, the last of the twelve single-pair differences that
            // Text82 adds up.
            e.Value = Text81.TextFormat.Format(base.CheckExcelValue(sender, -this.preCargaValores.dicreal + this.preCargaValores.dicpres));
        }

        /// <summary>
        /// Sum of the twelve per-pair differences, equal to Text25 minus Text23: pres total 1200
        /// and real total 1100 give 100.
        /// </summary>
        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Each bracketed term repeats one of the Text33 through Text81 expressions, so any
            // change to a single difference must also be made here to keep the totals in
            // agreement.
            e.Value = Text82.TextFormat.Format(base.CheckExcelValue(sender, ((((((((((((-this.preCargaValores.enereal + this.preCargaValores.enepres) 
                        + (-this.preCargaValores.febreal + this.preCargaValores.febpres)) 
                        + (-this.preCargaValores.marreal + this.preCargaValores.marpres)) 
                        + (-this.preCargaValores.abrreal + this.preCargaValores.abrpres)) 
                        + (-this.preCargaValores.mayreal + this.preCargaValores.maypres)) 
                        + (-this.preCargaValores.junreal + this.preCargaValores.junpres)) 
                        + (-this.preCargaValores.julreal + this.preCargaValores.julpres)) 
                        + (-this.preCargaValores.agoreal + this.preCargaValores.agopres)) 
                        + (-this.preCargaValores.sepreal + this.preCargaValores.seppres)) 
                        + (-this.preCargaValores.octreal + this.preCargaValores.octpres)) 
                        + (-this.preCargaValores.novreal + this.preCargaValores.novpres)) 
                        + (-this.preCargaValores.dicreal + this.preCargaValores.dicpres))));
        }

        /// <summary>
        /// Fixed label for the percentage variation columns.
        /// </summary>
        public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "VAR%";
        }

        /// <summary>
        /// First step of a deferred total: instead of a number, the cell gets a text carrying a Sum
        /// over DatapreCargaValores of enereal, and the final value comes from Text26_GetValue_End.
        /// </summary>
        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.enereal)}";
            // StoreToPrinted keeps this placeholder on the printed component so that
            // Text26_GetValue_End can provide the final text.
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Second step of the deferred total: reads Text26_Sum.GetValue(), converts it with
        /// StiReport.ChangeType to decimal and casts it, then passes it through CheckExcelValue and
        /// Text26's TextFormat.
        /// </summary>
        public string Text26_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // The cast to decimal fixes the type handed to TextFormat whatever type the aggregate
            // returns.
            return Text26.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text26_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Deferred total of enepres, completed by Text44_GetValue_End from Text44_Sum.
        /// </summary>
        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.enepres)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Formats the enepres grand total in the same way as Text26_GetValue_End.
        /// </summary>
        public string Text44_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text44.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text44_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// From here the deferred totals alternate a real column and a pres column for each pair:
        /// Text45 and Text46 for feb, Text47 and Text48 for mar, and so on.
        /// </summary>
        public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.febreal)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Formats the febreal grand total from Text45_Sum.
        /// </summary>
        public string Text45_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text45.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text45_Sum.GetValue(), typeof(decimal), true)))));
        }

        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.febpres)}";
            e.StoreToPrinted = true;
        }

        public string Text46_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text46.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text46_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Deferred total of marreal; each placeholder must name the same field as its own
        /// Text##_Sum aggregate read in the _End method.
        /// </summary>
        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.marreal)}";
            e.StoreToPrinted = true;
        }

        public string Text47_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text47.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text47_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Deferred total of marpres, completed by Text48_GetValue_End.
        /// </summary>
        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.marpres)}";
            e.StoreToPrinted = true;
        }

        public string Text48_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text48.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text48_Sum.GetValue(), typeof(decimal), true)))));
        }

        public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.abrreal)}";
            e.StoreToPrinted = true;
        }

        public string Text49_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text49.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text49_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Deferred total of abrpres, completed by Text50_GetValue_End.
        /// </summary>
        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.abrpres)}";
            e.StoreToPrinted = true;
        }

        public string Text50_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text50.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text50_Sum.GetValue(), typeof(decimal), true)))));
        }

        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.mayreal)}";
            e.StoreToPrinted = true;
        }

        public string Text51_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text51.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text51_Sum.GetValue(), typeof(decimal), true)))));
        }

        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.maypres)}";
            e.StoreToPrinted = true;
        }

        public string Text52_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text52.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text52_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Deferred total of junreal, completed by Text53_GetValue_End.
        /// </summary>
        public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.junreal)}";
            e.StoreToPrinted = true;
        }

        public string Text53_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text53.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text53_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Deferred total of junpres, completed by Text54_GetValue_End.
        /// </summary>
        public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.junpres)}";
            e.StoreToPrinted = true;
        }

        public string Text54_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text54.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text54_Sum.GetValue(), typeof(decimal), true)))));
        }

        public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.julreal)}";
            e.StoreToPrinted = true;
        }

        public string Text55_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text55.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text55_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Deferred total of julpres, completed by Text56_GetValue_End.
        /// </summary>
        public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.julpres)}";
            e.StoreToPrinted = true;
        }

        public string Text56_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text56.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text56_Sum.GetValue(), typeof(decimal), true)))));
        }

        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.agoreal)}";
            e.StoreToPrinted = true;
        }

        public string Text57_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text57.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text57_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Deferred total of agopres, completed by Text58_GetValue_End from Text58_Sum.
        /// </summary>
        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.agopres)}";
            e.StoreToPrinted = true;
        }

        public string Text58_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text58.TextFormat.Format(base.CheckExcelValue(sender, ((decimal)(Stimulsoft.Report.StiReport.ChangeType(Text58_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Deferred total of sepreal, using the same placeholder pattern as Text26__GetValue.
        /// </summary>
        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.sepreal)}";
            e.StoreToPrinted = true;
        }
    }
}
