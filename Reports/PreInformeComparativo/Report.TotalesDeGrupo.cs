/*
 * Computes group totals for a Stimulsoft report that sets monthly and overall budget (pres,
 * presupuesto) figures against actual (real) figures for the rows of DatapreCargaValores2. Each
 * total is built in three stages. GroupHeaderBand1__BeginRender resets the aggregate accumulators
 * and blanks their text boxes. DatapreCargaValores2__Rendering then feeds each preCargaValores row
 * into those accumulators, and GroupHeaderBand1__EndRender gives each text box a delegate that
 * reads and formats them. The accumulators are the only shared state, so the reset must come
 * before the group's rows and the read after them, or one group's figures would carry into the
 * next.
 */
namespace Reports
{
    using System;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Components;

    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Supplies the printed expression for Text9, the group's yearly budget: the sum over
        /// DatapreCargaValores2 of each of the twelve monthly pres columns, enepres through
        /// dicpres. The figure actually shown comes from Text9_GetValue_End, so when a month is
        /// added or removed, this expression and the accumulator list there must be changed
        /// together.
        /// </summary>
        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The line breaks inside this verbatim string only separate the twelve Sum terms,
            // which are joined by plus signs; the braces after the marker hold the expression
            // itself.
            e.Value = @"#%#{
Sum(DatapreCargaValores2,preCargaValores.enepres)
+
Sum(DatapreCargaValores2,preCargaValores.febpres)
+
Sum(DatapreCargaValores2,preCargaValores.marpres)
+
Sum(DatapreCargaValores2,preCargaValores.abrpres)
+
Sum(DatapreCargaValores2,preCargaValores.maypres)
+
Sum(DatapreCargaValores2,preCargaValores.junpres)
+
Sum(DatapreCargaValores2,preCargaValores.julpres)
+
Sum(DatapreCargaValores2,preCargaValores.agopres)
+
Sum(DatapreCargaValores2,preCargaValores.seppres)
+
Sum(DatapreCargaValores2,preCargaValores.octpres)
+
Sum(DatapreCargaValores2,preCargaValores.novpres)
+
Sum(DatapreCargaValores2,preCargaValores.dicpres)
}";
			
            // Stores the value on the printed copy of the component, which is what lets the
            // deferred result be written in later for this particular group rather than once for
            // the template.
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Builds Text9's final text from twelve accumulators: Text9_Sum1 holds enepres, Text9_Sum2
        /// holds febpres, and Text9_Sum4 through Text9_Sum13 hold marpres through dicpres, as fed
        /// in DatapreCargaValores2__Rendering. For example, a group of two rows with enepres 100
        /// and 50 and every other month zero gives 150, which then passes through CheckExcelValue
        /// and Text9's TextFormat. It runs through the delegate that GroupHeaderBand1__EndRender
        /// registers.
        /// </summary>
        public string Text9_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // GetValue returns object, so each accumulator goes through ChangeType to decimal
            // before the addition; decimal arithmetic keeps the money sums free of binary
            // floating-point rounding.
            return this.Text9.TextFormat.Format(
			this.CheckExcelValue(sender, 
                ((decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum1)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum2)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum4)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum5)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum6)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum7)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum8)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum9)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum10)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum11)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum12)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum13)).GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Supplies Text15's printed expression: the sum of the single real column over
        /// DatapreCargaValores2, in contrast to Text17, which adds up twelve monthly real columns.
        /// </summary>
        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores2,preCargaValores.real)}";
			
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Reads only Text15_Sum, which DatapreCargaValores2__Rendering feeds with real on every
        /// row. For example, a group whose rows have real 30, 20 and 50 prints 100 after
        /// formatting.
        /// </summary>
        public string Text15_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // CheckExcelValue receives the component as well as the value, and TextFormat then
            // turns the resulting decimal into the displayed string.
            return this.Text15.TextFormat.Format(
			this.CheckExcelValue(sender, 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text15_Sum)).GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Sets the deferred expression for the group-level gap between cumulative actual and
        /// cumulative budget (Text19 sits in the group footer, as Text29 does for the month). The
        /// sign is actual minus budget, so a positive value means actual is above budget. For
        /// example, a cumulative budget of 1000 and a cumulative actual of 1200 print 200.
        /// </summary>
        public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The expression is written as the negated budget sum plus the actual sum, the same
            // order Text19_GetValue_End uses for its two accumulators.
            e.Value = "#%#{- (Sum(DatapreCargaValores2,preCargaValores.presupuestoacumulado)) + (Sum(DatapreCargaValores2,preCargaValores.realacumulado))}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Text19_Sum1 accumulates presupuestoacumulado and Text19_Sum2 realacumulado: the group's
        /// cumulative real total minus its cumulative presupuesto total.
        /// </summary>
        public string Text19_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Text19_Sum1 is negated and Text19_Sum2 added; swapping the two accumulators would
            // flip the sign of every printed gap.
            return this.Text19.TextFormat.Format(
			this.CheckExcelValue(sender, 
		(-((decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text19_Sum1)).GetValue(), typeof(decimal), true))) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text19_Sum2)).GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Supplies Text17's printed expression, the actual counterpart of Text9: twelve sums of
        /// the monthly real columns, enereal through dicreal, joined by plus signs.
        /// </summary>
        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{
Sum(DatapreCargaValores2,preCargaValores.enereal)
+
Sum(DatapreCargaValores2,preCargaValores.febreal)
+
Sum(DatapreCargaValores2,preCargaValores.marreal)
+
Sum(DatapreCargaValores2,preCargaValores.abrreal)
+
Sum(DatapreCargaValores2,preCargaValores.mayreal)
+
Sum(DatapreCargaValores2,preCargaValores.junreal)
+
Sum(DatapreCargaValores2,preCargaValores.julreal)
+
Sum(DatapreCargaValores2,preCargaValores.agoreal)
+
Sum(DatapreCargaValores2,preCargaValores.sepreal)
+
Sum(DatapreCargaValores2,preCargaValores.octreal)
+
Sum(DatapreCargaValores2,preCargaValores.novreal)
+
Sum(DatapreCargaValores2,preCargaValores.dicreal)
}";
			
            // As for the other totals, this keeps the expression on the printed component so the
            // delegate set at the end of the group can supply the final text.
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Adds twelve accumulators in the same layout as Text9: Text17_Sum1 holds enereal,
        /// Text17_Sum2 holds febreal, and Text17_Sum4 through Text17_Sum13 hold marreal through
        /// dicreal. For example, two rows with julreal 40 and 60 and zeros in every other month
        /// give 100. The order of the terms does not matter, since decimal addition here is exact
        /// for ordinary money values.
        /// </summary>
        public string Text17_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text17.TextFormat.Format(
			this.CheckExcelValue(sender, 
                ((decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum1)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum2)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum4)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum5)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum6)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum7)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum8)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum9)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum10)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum11)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum12)).GetValue(), typeof(decimal), true)) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum13)).GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Supplies Text29's printed expression, the group's gap between the real and presupuesto
        /// columns. It is written as minus budget plus actual, so a result above budget is
        /// positive.
        /// </summary>
        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- (Sum(DatapreCargaValores2,preCargaValores.presupuesto)) + (Sum(DatapreCargaValores2,preCargaValores.real))}";
			
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Text29_Sum1 is fed presupuesto and Text29_Sum2 is fed real; the first is negated and the
        /// second added. A group whose presupuesto totals 500 and whose real totals 450 yields -50,
        /// so a shortfall prints as negative and an overrun as positive.
        /// </summary>
        public string Text29_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text29.TextFormat.Format(
			this.CheckExcelValue(sender, 
		(-((decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text29_Sum1)).GetValue(), typeof(decimal), true))) + 
			(decimal)(Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text29_Sum2)).GetValue(), typeof(decimal), true)))));
        }
        
        /// <summary>
        /// Runs as a group header starts, before any of that group's data rows are rendered. Init
        /// empties each accumulator, and each text box is blanked so nothing from the previous
        /// group is shown or added. This list covers every accumulator that
        /// DatapreCargaValores2__Rendering feeds, including Text8_Sum. An accumulator added there
        /// but not here would keep summing across groups and inflate every group after the first.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text8_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text8)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum3)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum4)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum5)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum6)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum7)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum8)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum9)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum10)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum11)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum12)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum13)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text9)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text15_Sum)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text15)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum3)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum4)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum5)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum6)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum7)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum8)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum9)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum10)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum11)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum12)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum13)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text17)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text29_Sum1)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text29)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text29_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text29)).TextValue = "";
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text19_Sum1)).Init();
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text19_Sum2)).Init();
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text19)).TextValue = "";
        }
        
        /// <summary>
        /// Gives each of the six total text boxes a StiGetValue delegate, so its text comes from
        /// the matching _GetValue_End method and the accumulators rather than from the stored
        /// expression. Those methods only read the accumulators, so the text reflects the rows fed
        /// by DatapreCargaValores2__Rendering up to the moment the delegate is evaluated.
        /// </summary>
        public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text8).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text8_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text29).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text29_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text19).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text19_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text17).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text17_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text15).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text15_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text9).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text9_GetValue_End));
        }
        
        /// <summary>
        /// Runs for each row of the DatapreCargaValores2 band and passes the current
        /// preCargaValores fields to CalcItem, which adds them to the running group totals. Some
        /// columns feed more than one accumulator: presupuesto goes to Text8_Sum and Text29_Sum1,
        /// and real goes to Text15_Sum and Text29_Sum2. This way each text box reads only
        /// accumulators named after it. A column left out here stays at its reset value for the
        /// whole group.
        /// </summary>
        public void DatapreCargaValores2__Rendering(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text8_Sum)).CalcItem(this.preCargaValores.presupuesto);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum1)).CalcItem(this.preCargaValores.enepres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum2)).CalcItem(this.preCargaValores.febpres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum3)).CalcItem(this.preCargaValores.febpres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum4)).CalcItem(this.preCargaValores.marpres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum5)).CalcItem(this.preCargaValores.abrpres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum6)).CalcItem(this.preCargaValores.maypres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum7)).CalcItem(this.preCargaValores.junpres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum8)).CalcItem(this.preCargaValores.julpres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum9)).CalcItem(this.preCargaValores.agopres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum10)).CalcItem(this.preCargaValores.seppres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum11)).CalcItem(this.preCargaValores.octpres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum12)).CalcItem(this.preCargaValores.novpres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text9_Sum13)).CalcItem(this.preCargaValores.dicpres);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text15_Sum)).CalcItem(this.preCargaValores.real);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum1)).CalcItem(this.preCargaValores.enereal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum2)).CalcItem(this.preCargaValores.febreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum3)).CalcItem(this.preCargaValores.febreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum4)).CalcItem(this.preCargaValores.marreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum5)).CalcItem(this.preCargaValores.abrreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum6)).CalcItem(this.preCargaValores.mayreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum7)).CalcItem(this.preCargaValores.junreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum8)).CalcItem(this.preCargaValores.julreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum9)).CalcItem(this.preCargaValores.agoreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum10)).CalcItem(this.preCargaValores.sepreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum11)).CalcItem(this.preCargaValores.octreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum12)).CalcItem(this.preCargaValores.novreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text17_Sum13)).CalcItem(this.preCargaValores.dicreal);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text29_Sum1)).CalcItem(this.preCargaValores.presupuesto);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text29_Sum2)).CalcItem(this.preCargaValores.real);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text19_Sum1)).CalcItem(this.preCargaValores.presupuestoacumulado);
            ((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)(this.Text19_Sum2)).CalcItem(this.preCargaValores.realacumulado);
        }
        
        /// <summary>
        /// When the ReportWordsToEnd band finishes rendering, Text43 gets Text43_GetValue_End as
        /// its text delegate. This is the same deferred pattern the group totals use, but it is
        /// tied to that band instead of the group header.
        /// </summary>
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)this.Text43).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text43_GetValue_End));
        }
    }
}
