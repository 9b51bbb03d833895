/*
 * Supplies the values shown in a totals section of a Stimulsoft report built over the
 * preCargaValores columns of DatapreCargaValores. Most totals use two steps. A *__GetValue handler
 * hands the engine a deferred "#%#{...}" aggregate expression and sets StoreToPrinted. The
 * matching *_GetValue_End method then reads the finished aggregate components (TextNN_Sum or
 * TextNN_SumK), converts each to decimal, passes the value through CheckExcelValue and formats it
 * with that component's TextFormat. The totals are single-column sums, the sum of twelve *real
 * columns, the sum of twelve *pres columns, and pres-minus-real differences. The fixed captions
 * and the nom_unineg caption are evaluated at once rather than deferred.
 */
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Produces the final text for Text59 from the Text59_Sum aggregate. ChangeType with its
        /// third argument true converts whatever the aggregate returns into a decimal object first,
        /// so the (decimal) cast works even when the total comes back boxed as another numeric
        /// type. A direct cast of a boxed int, for instance, would throw InvalidCastException.
        /// </summary>
        public string Text59_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text59.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text59_Sum.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred total of seppres. The "#%#" prefix marks the braces as an expression to resolve
        /// after the rows are processed, and Text60_GetValue_End supplies the printed result.
        /// </summary>
        public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.seppres)}";
            // StoreToPrinted keeps this placeholder on the rendered component so the end-of-render
            // value can replace it; the same flag appears on every deferred handler here.
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Replaces the deferred seppres placeholder with the Text60_Sum total, converted to
        /// decimal and formatted. With rows holding 5.5 and 4.5 the printed value is the TextFormat
        /// rendering of 10.
        /// </summary>
        public string Text60_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text60.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text60_Sum.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Same deferred pattern as Text60, summing octreal; Text61_GetValue_End turns it into
        /// text.
        /// </summary>
        public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.octreal)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Reads Text61_Sum, the finished octreal total, through the shared decimal conversion,
        /// CheckExcelValue and TextFormat path.
        /// </summary>
        public string Text61_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text61.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text61_Sum.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred sum of octpres, resolved in Text62_GetValue_End.
        /// </summary>
        public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.octpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Formats the Text62_Sum aggregate for the octpres expression above.
        /// </summary>
        public string Text62_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text62.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text62_Sum.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred sum of novreal, resolved in Text63_GetValue_End.
        /// </summary>
        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.novreal)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Formats the Text63_Sum aggregate for the novreal expression above.
        /// </summary>
        public string Text63_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text63.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text63_Sum.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred sum of novpres, resolved in Text64_GetValue_End.
        /// </summary>
        public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.novpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Formats the Text64_Sum aggregate for the novpres expression above.
        /// </summary>
        public string Text64_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text64.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text64_Sum.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred sum of dicreal, resolved in Text65_GetValue_End.
        /// </summary>
        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.dicreal)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Formats the Text65_Sum aggregate for the dicreal expression above.
        /// </summary>
        public string Text65_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text65.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text65_Sum.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred sum of dicpres, resolved in Text66_GetValue_End.
        /// </summary>
        public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(DatapreCargaValores,preCargaValores.dicpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Formats the Text66_Sum aggregate for the dicpres expression above.
        /// </summary>
        public string Text66_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text66.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text66_Sum.GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Builds a two-line caption: the fixed label, a line break from "\r\n", then nom_unineg
        /// converted to text by the ToString overload that takes sender. Nothing here is deferred
        /// or flagged StoreToPrinted, so the name comes from whichever preCargaValores row is
        /// current when the component renders.
        /// </summary>
        public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL UNIDAD DE NEGOCIOS:\r\n" + ToString(sender, preCargaValores.nom_unineg, true);
        }
        
        /// <summary>
        /// Deferred total of all twelve *real columns, enereal through dicreal. The verbatim string
        /// keeps the line breaks, but they all sit inside the "#%#{ }" braces, so the engine reads
        /// the text as one sum of twelve Sum terms.
        /// </summary>
        public void Text69__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{
Sum(DatapreCargaValores,preCargaValores.enereal)
+
Sum(DatapreCargaValores,preCargaValores.febreal)
+
Sum(DatapreCargaValores,preCargaValores.marreal)
+
Sum(DatapreCargaValores,preCargaValores.abrreal)
+
Sum(DatapreCargaValores,preCargaValores.mayreal)
+
Sum(DatapreCargaValores,preCargaValores.junreal)
+
Sum(DatapreCargaValores,preCargaValores.julreal)
+
Sum(DatapreCargaValores,preCargaValores.agoreal)
+
Sum(DatapreCargaValores,preCargaValores.sepreal)
+
Sum(DatapreCargaValores,preCargaValores.octreal)
+
Sum(DatapreCargaValores,preCargaValores.novreal)
+
Sum(DatapreCargaValores,preCargaValores.dicreal)
}";
            // Text69_GetValue_End reads the twelve resulting aggregates only because this flag
            // holds the placeholder until then.
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Adds the twelve aggregates Text69_Sum1 through Text69_Sum12, one per Sum term in the
        /// expression above, converting each to decimal separately before adding. For example,
        /// totals of 10 and 20 with ten zeros give 30. Decimal addition throws OverflowException
        /// instead of wrapping if the total leaves decimal's range.
        /// </summary>
        public string Text69_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text69.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum1.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum2.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum3.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum4.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum5.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum6.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum7.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum8.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum9.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum10.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum11.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text69_Sum12.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred total of all twelve *pres columns, enepres through dicpres, laid out like the
        /// Text69 expression. Editing the terms here without matching the twelve Text68_SumK reads
        /// in Text68_GetValue_End would make the printed total disagree with the expression.
        /// </summary>
        public void Text68__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{
Sum(DatapreCargaValores,preCargaValores.enepres)
+
Sum(DatapreCargaValores,preCargaValores.febpres)
+
Sum(DatapreCargaValores,preCargaValores.marpres)
+
Sum(DatapreCargaValores,preCargaValores.abrpres)
+
Sum(DatapreCargaValores,preCargaValores.maypres)
+
Sum(DatapreCargaValores,preCargaValores.junpres)
+
Sum(DatapreCargaValores,preCargaValores.julpres)
+
Sum(DatapreCargaValores,preCargaValores.agopres)
+
Sum(DatapreCargaValores,preCargaValores.seppres)
+
Sum(DatapreCargaValores,preCargaValores.octpres)
+
Sum(DatapreCargaValores,preCargaValores.novpres)
+
Sum(DatapreCargaValores,preCargaValores.dicpres)
}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Adds Text68_Sum1 through Text68_Sum12 as decimals, the pres counterpart of
        /// Text69_GetValue_End. If all twelve aggregates are 100, the formatted value is 1200.
        /// </summary>
        public string Text68_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text68.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum1.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum2.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum3.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum4.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum5.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum6.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum7.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum8.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum9.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum10.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum11.GetValue(), typeof(decimal), true) 
                        + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text68_Sum12.GetValue(), typeof(decimal), true))));
        }

        /// <summary>
        /// Fixed caption "PRESUP.". It is not deferred and sets no StoreToPrinted, yet it still
        /// goes through the same CheckExcelValue and TextFormat path as the numeric totals.
        /// </summary>
        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text107.TextFormat.Format(this.CheckExcelValue(sender, "PRESUP."));
        }

        /// <summary>
        /// Fixed caption "REAL", handled the same way as Text107.
        /// </summary>
        public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text108.TextFormat.Format(this.CheckExcelValue(sender, "REAL"));
        }

        /// <summary>
        /// Fixed caption "DIF.", handled the same way as Text107.
        /// </summary>
        public void Text124__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text124.TextFormat.Format(this.CheckExcelValue(sender, "DIF."));
        }
        
        /// <summary>
        /// Deferred difference: minus the enereal total plus the enepres total, that is pres minus
        /// real. With enereal summing to 120 and enepres to 100, the result is -20, so a negative
        /// value means the real column total is larger.
        /// </summary>
        public void Text125__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.enereal) + Sum(DatapreCargaValores,preCargaValores.enepres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Follows the expression's signs: Text125_Sum1 is negated and Text125_Sum2 is added.
        /// Swapping which aggregate is negated would flip the sign of the printed difference. With
        /// 120 and 100 the value passed on is -20.
        /// </summary>
        public string Text125_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text125.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text125_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text125_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred febpres-minus-febreal difference, using the same sign order as Text125.
        /// </summary>
        public void Text126__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.febreal) + Sum(DatapreCargaValores,preCargaValores.febpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text126_Sum1 and adds Text126_Sum2, in the same order as the expression above.
        /// </summary>
        public string Text126_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text126.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text126_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text126_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred marpres-minus-marreal difference.
        /// </summary>
        public void Text127__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.marreal) + Sum(DatapreCargaValores,preCargaValores.marpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text127_Sum1 and adds Text127_Sum2, then converts, checks and formats the
        /// result.
        /// </summary>
        public string Text127_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text127.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text127_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text127_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred abrpres-minus-abrreal difference.
        /// </summary>
        public void Text128__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.abrreal) + Sum(DatapreCargaValores,preCargaValores.abrpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text128_Sum1 and adds Text128_Sum2 for the abr pair.
        /// </summary>
        public string Text128_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text128.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text128_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text128_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred maypres-minus-mayreal difference.
        /// </summary>
        public void Text129__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.mayreal) + Sum(DatapreCargaValores,preCargaValores.maypres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text129_Sum1 and adds Text129_Sum2 for the may pair.
        /// </summary>
        public string Text129_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text129.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text129_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text129_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred junpres-minus-junreal difference.
        /// </summary>
        public void Text130__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.junreal) + Sum(DatapreCargaValores,preCargaValores.junpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text130_Sum1 and adds Text130_Sum2 for the jun pair.
        /// </summary>
        public string Text130_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text130.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text130_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text130_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred julpres-minus-julreal difference.
        /// </summary>
        public void Text131__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.julreal) + Sum(DatapreCargaValores,preCargaValores.julpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text131_Sum1 and adds Text131_Sum2 for the jul pair.
        /// </summary>
        public string Text131_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text131.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text131_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text131_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred agopres-minus-agoreal difference.
        /// </summary>
        public void Text132__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.agoreal) + Sum(DatapreCargaValores,preCargaValores.agopres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text132_Sum1 and adds Text132_Sum2 for the ago pair.
        /// </summary>
        public string Text132_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text132.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text132_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text132_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred seppres-minus-sepreal difference.
        /// </summary>
        public void Text133__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.sepreal) + Sum(DatapreCargaValores,preCargaValores.seppres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text133_Sum1 and adds Text133_Sum2 for the sep pair.
        /// </summary>
        public string Text133_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text133.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text133_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text133_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred octpres-minus-octreal difference.
        /// </summary>
        public void Text134__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.octreal) + Sum(DatapreCargaValores,preCargaValores.octpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text134_Sum1 and adds Text134_Sum2 for the oct pair.
        /// </summary>
        public string Text134_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text134.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text134_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text134_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred novpres-minus-novreal difference.
        /// </summary>
        public void Text135__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.novreal) + Sum(DatapreCargaValores,preCargaValores.novpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text135_Sum1 and adds Text135_Sum2 for the nov pair.
        /// </summary>
        public string Text135_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text135.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text135_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text135_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred dicpres-minus-dicreal difference.
        /// </summary>
        public void Text136__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{- Sum(DatapreCargaValores,preCargaValores.dicreal) + Sum(DatapreCargaValores,preCargaValores.dicpres)}";
            e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Negates Text136_Sum1 and adds Text136_Sum2 for the dic pair, the last of the twelve
        /// differences.
        /// </summary>
        public string Text136_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text136.TextFormat.Format(this.CheckExcelValue(sender, (-(decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text136_Sum1.GetValue(), typeof(decimal), true) + (decimal)Stimulsoft.Report.StiReport.ChangeType(this.Text136_Sum2.GetValue(), typeof(decimal), true))));
        }
        
        /// <summary>
        /// Deferred grand difference: the twelve parenthesised pres-minus-real terms added
        /// together. Algebraically this equals the Text68 total minus the Text69 total. For
        /// example, pres totals adding to 1200 and real totals adding to 1150 give 50. The blank
        /// line before the closing brace is inside the braces, so it stays part of the expression
        /// text.
        /// </summary>
        public void Text137__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"#%#{
(- Sum(DatapreCargaValores,preCargaValores.enereal) + Sum(DatapreCargaValores,preCargaValores.enepres))
+
(- Sum(DatapreCargaValores,preCargaValores.febreal) + Sum(DatapreCargaValores,preCargaValores.febpres))
+
(- Sum(DatapreCargaValores,preCargaValores.marreal) + Sum(DatapreCargaValores,preCargaValores.marpres))
+
(- Sum(DatapreCargaValores,preCargaValores.abrreal) + Sum(DatapreCargaValores,preCargaValores.abrpres))
+
(- Sum(DatapreCargaValores,preCargaValores.mayreal) + Sum(DatapreCargaValores,preCargaValores.maypres))
+
(- Sum(DatapreCargaValores,preCargaValores.junreal) + Sum(DatapreCargaValores,preCargaValores.junpres))
+
(- Sum(DatapreCargaValores,preCargaValores.julreal) + Sum(DatapreCargaValores,preCargaValores.julpres))
+
(- Sum(DatapreCargaValores,preCargaValores.agoreal) + Sum(DatapreCargaValores,preCargaValores.agopres))
+
(- Sum(DatapreCargaValores,preCargaValores.sepreal) + Sum(DatapreCargaValores,preCargaValores.seppres))
+
(- Sum(DatapreCargaValores,preCargaValores.octreal) + Sum(DatapreCargaValores,preCargaValores.octpres))
+
(- Sum(DatapreCargaValores,preCargaValores.novreal) + Sum(DatapreCargaValores,preCargaValores.novpres))
+
(- Sum(DatapreCargaValores,preCargaValores.dicreal) + Sum(DatapreCargaValores,preCargaValores.dicpres))

}";
            // As with the other deferred totals, this flag keeps the expression placeholder on the
            // rendered component until its final value is supplied.
            e.StoreToPrinted = true;
        }
    }
}
