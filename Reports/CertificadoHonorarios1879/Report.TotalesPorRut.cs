/*
 * Fills the text components of a Stimulsoft report's totals section. Most sum cells work in two
 * steps. A __GetValue handler stores a "#%#{SumIf(...)}" expression with StoreToPrinted set. The
 * engine later replaces it with the text that the paired _GetValue_End method builds from the
 * finished _Sum aggregate, converted to decimal and formatted with N0. The sums take honInforme
 * rows with tipohonorario 1: per month within GroupHeaderBand1 for monto_total, monto_retencion
 * and monto_prestamo, and once over DataBand1 for the overall totals, two of them weighted by each
 * row's factor. Other handlers show the twelve Factores month values with three decimals, a fixed
 * RTF paragraph, and a line built from sp_Registro_Sel fields.
 */
#region Using directives

using System.Data;
using System.Windows.Forms;
using System.Drawing.Printing;
using System.Drawing.Drawing2D;

using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;
using Reports;

#endregion

namespace Reports
{
	public partial class Report : Stimulsoft.Report.StiReport
	{
		/// <summary>
		/// Reads the Text47_Sum aggregate once its totals are complete, converts the boxed result
		/// to decimal through StiReport.ChangeType, and formats it with N0. N0 rounds to no
		/// decimals and adds culture group separators, so a sum of 1234567.6 prints as "1,234,568"
		/// under an en-US culture. Every _GetValue_End method below follows this recipe with its
		/// own _Sum field.
		/// </summary>
		public string Text47_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text47_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// The stored text is an expression, not the final value. SumIf adds honInforme.monto_total
		/// only for rows where tipohonorario equals 1 and mes equals 2. It is scoped to
		/// GroupHeaderBand1, so each group gets its own total rather than a report-wide one.
		/// </summary>
		public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total ,honInforme.tipohonorario==1 & honInforme.mes == 2 )}";
			// Keeps the "#%#" placeholder on the printed copy of the component, where the
			// end-of-report pass swaps in the text returned by Text48_GetValue_End.
			e.StoreToPrinted = true;
		}

		public string Text48_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text48_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Month 3 of the monto_total series. The handlers from Text48 to Text58 differ only in the
		/// mes value, 2 through 12, so a new month column needs both an expression here and a
		/// matching _Sum aggregate behind its _GetValue_End.
		/// </summary>
		public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total ,honInforme.tipohonorario==1 & honInforme.mes == 3 )}";
			e.StoreToPrinted = true;
		}

		public string Text49_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text49_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total ,honInforme.tipohonorario==1 & honInforme.mes == 4 )}";
			e.StoreToPrinted = true;
		}

		public string Text50_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text50_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Month 5; the missing space before the comma in this expression does not change the SumIf
		/// arguments, which are still band, value and condition.
		/// </summary>
		public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total,honInforme.tipohonorario==1 & honInforme.mes == 5 )}";
			e.StoreToPrinted = true;
		}

		public string Text51_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text51_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total ,honInforme.tipohonorario==1 & honInforme.mes == 6 )}";
			e.StoreToPrinted = true;
		}

		public string Text52_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text52_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total ,honInforme.tipohonorario==1 & honInforme.mes == 7 )}";
			e.StoreToPrinted = true;
		}

		public string Text53_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text53_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total ,honInforme.tipohonorario==1 & honInforme.mes == 8 )}";
			e.StoreToPrinted = true;
		}

		public string Text54_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text54_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total,honInforme.tipohonorario==1 & honInforme.mes == 9 )}";
			e.StoreToPrinted = true;
		}

		public string Text55_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text55_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total ,honInforme.tipohonorario==1 & honInforme.mes == 10 )}";
			e.StoreToPrinted = true;
		}

		public string Text56_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text56_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total,honInforme.tipohonorario==1 & honInforme.mes == 11 )}";
			e.StoreToPrinted = true;
		}

		public string Text57_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text57_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Month 12 closes the monto_total series begun at Text48.
		/// </summary>
		public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_total ,honInforme.tipohonorario==1 & honInforme.mes == 12 )}";
			e.StoreToPrinted = true;
		}

		public string Text58_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text58_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Starts the monto_retencion series, with the same tipohonorario filter and group scope,
		/// for mes 1 through 12 across Text59 to Text71. Text64 is not part of it, so Text63 (mes
		/// 5) is followed by Text65 (mes 6).
		/// </summary>
		public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion ,honInforme.tipohonorario==1 & honInforme.mes == 1 )}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Retention sums go through the same whole-number N0 formatting as the amounts, so
		/// fractional retentions are rounded for display.
		/// </summary>
		public string Text59_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text59_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 2 )}";
			e.StoreToPrinted = true;
		}

		public string Text60_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text60_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion ,honInforme.tipohonorario==1 & honInforme.mes == 3 )}";
			e.StoreToPrinted = true;
		}

		public string Text61_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text61_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion ,honInforme.tipohonorario==1 & honInforme.mes == 4 )}";
			e.StoreToPrinted = true;
		}

		public string Text62_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text62_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 5 )}";
			e.StoreToPrinted = true;
		}

		public string Text63_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text63_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Text65 carries month 6 of the retention series, filling the place that the component
		/// numbering skips.
		/// </summary>
		public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion ,honInforme.tipohonorario==1 & honInforme.mes == 6 )}";
			e.StoreToPrinted = true;
		}

		public string Text65_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text65_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion ,honInforme.tipohonorario==1 & honInforme.mes == 7 )}";
			e.StoreToPrinted = true;
		}

		public string Text66_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text66_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion ,honInforme.tipohonorario==1 & honInforme.mes == 8 )}";
			e.StoreToPrinted = true;
		}

		public string Text67_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text67_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text68__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion ,honInforme.tipohonorario==1 & honInforme.mes == 9 )}";
			e.StoreToPrinted = true;
		}

		public string Text68_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text68_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text69__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion ,honInforme.tipohonorario==1 & honInforme.mes == 10 )}";
			e.StoreToPrinted = true;
		}

		public string Text69_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text69_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion ,honInforme.tipohonorario==1 & honInforme.mes == 11 )}";
			e.StoreToPrinted = true;
		}

		public string Text70_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text70_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Month 12 closes the retention series.
		/// </summary>
		public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 12 )}";
			e.StoreToPrinted = true;
		}

		public string Text71_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text71_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Shows the month 1 factor from Factores with N3 (three fixed decimals), so a value of 1.5
		/// prints as "1.500" with culture separators applied. Unlike the sums, the value is set
		/// directly with no deferred placeholder, so it is read when the component is rendered.
		/// </summary>
		public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes01);
		}

		/// <summary>
		/// Fixed caption for the totals row; no data is read.
		/// </summary>
		public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"TOTALES";
		}

		/// <summary>
		/// Overall monto_total for tipohonorario 1, scoped to DataBand1 rather than the group
		/// header and with no month condition, so every qualifying row counts regardless of mes.
		/// </summary>
		public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(DataBand1,honInforme.monto_total,honInforme.tipohonorario==1 )}";
			e.StoreToPrinted = true;
		}

		public string Text87_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text87_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Same overall scope and filter as Text87, applied to monto_retencion.
		/// </summary>
		public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(DataBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 )}";
			e.StoreToPrinted = true;
		}

		public string Text88_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text88_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Multiplies each row's monto_total by that row's own honInforme.factor before adding, so
		/// rows are weighted individually. For example, rows of 1000 with factor 1.02 and 500 with
		/// factor 1.01 give 1020 + 505 = 1525. The factor here comes from the data row, not from
		/// Factores.
		/// </summary>
		public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(DataBand1,honInforme.monto_total * honInforme.factor,honInforme.tipohonorario==1 ) }";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// The weighting is already inside the aggregate, so this end method only converts and
		/// formats.
		/// </summary>
		public string Text85_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text85_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Retention counterpart of Text85, weighted row by row by honInforme.factor.
		/// </summary>
		public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(DataBand1,honInforme.monto_retencion * honInforme.factor,honInforme.tipohonorario==1 )}";
			e.StoreToPrinted = true;
		}

		public string Text86_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text86_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Returns a fixed RTF document: a justified paragraph at fs20 (RTF half-points, so 10
		/// points) with left and right indents, then empty paragraphs that leave vertical space,
		/// and a final centred empty paragraph. Nothing in it depends on a data source.
		/// </summary>
		public void RichText2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"{\rtf1\ansi\ansicpg1252\deff0\deflang13322{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}
\viewkind4\uc1\pard\nowidctlpar\li167\ri164\sb76\sl252\slmult1\qj\lang1033\f0\fs20 Se extiende el presente certificado en cumplimiento de lo dispuesto en la Resoluci\'f3n Ex. N\'ba 6509 del Servicio de Impuestos Internos, publicada en el Diario Oficial de fecha 20 de Diciembre de 1993, y sus  modificaciones posteriores.\par
\pard\nowidctlpar\par
\par
\par
\par
\par
\pard\nowidctlpar\fi-336\li4334\ri112\sl252\slmult1\fs25\tab\tab\tab\tab\tab\fs20\par
\pard\qc\lang13322\fs17\par
}
 ";
		}

		/// <summary>
		/// Month 2 factor. Component numbers do not follow month order here: Text72 shows mes04
		/// while Text74 shows mes03, so match factors by the Factores member, not by the component
		/// number.
		/// </summary>
		public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes02);
		}

		public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes04);
		}

		public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes03);
		}

		public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes05);
		}

		public void Text76__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes06);
		}

		public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Month 7 factor, same N3 formatting as the rest of the factor cells.
			e.Value = string.Format("{0:N3}", Factores.mes07);
		}

		public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes08);
		}

		public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes09);
		}

		public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes10);
		}

		public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes11);
		}

		/// <summary>
		/// Month 12 factor, the last of the twelve factor cells.
		/// </summary>
		public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = string.Format("{0:N3}", Factores.mes12);
		}

		/// <summary>
		/// Retention for month 9 only, scaled by one plus Factores.mes09 read as a percentage. The
		/// scaling appears both in the stored expression and in Text37_GetValue_End, and the
		/// printed value is the one the end method returns.
		/// </summary>
		public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_retencion,honInforme.tipohonorario==1 & honInforme.mes == 9 )* (Factores.mes09 / 100 + 1)}";
			e.StoreToPrinted = true;
		}

		public string Text37_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// The multiplication happens after the aggregate is converted to decimal. With a
			// decimal factor of 2.5, the multiplier is 2.5 / 100 + 1 = 1.025, so a month sum of
			// 100,000 prints as 102,500.
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text37_Sum).GetValue(), typeof(decimal), true) * (Factores.mes09 / 100 + 1));
		}

		/// <summary>
		/// Starts the monto_prestamo series, with the same tipohonorario filter and group scope.
		/// Text91 to Text99 cover months 1 to 9, and the series continues at Text101 after the
		/// Text100 line.
		/// </summary>
		public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo ,honInforme.tipohonorario==1 & honInforme.mes == 1 )}";
			e.StoreToPrinted = true;
		}

		public string Text91_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text91_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text92__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 2 )}";
			e.StoreToPrinted = true;
		}

		public string Text92_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text92_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo ,honInforme.tipohonorario==1 & honInforme.mes == 3 )}";
			e.StoreToPrinted = true;
		}

		public string Text93_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text93_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo ,honInforme.tipohonorario==1 & honInforme.mes == 4 )}";
			e.StoreToPrinted = true;
		}

		public string Text94_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text94_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text95__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 5 )}";
			e.StoreToPrinted = true;
		}

		public string Text95_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text95_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Month 6 of the loan series.
		/// </summary>
		public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo ,honInforme.tipohonorario==1 & honInforme.mes == 6 )}";
			e.StoreToPrinted = true;
		}

		public string Text96_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text96_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo ,honInforme.tipohonorario==1 & honInforme.mes == 7 )}";
			e.StoreToPrinted = true;
		}

		public string Text97_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text97_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo ,honInforme.tipohonorario==1 & honInforme.mes == 8 )}";
			e.StoreToPrinted = true;
		}

		public string Text98_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text98_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Month 9 of the loan series, the last before the numbering jumps past Text100.
		/// </summary>
		public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo ,honInforme.tipohonorario==1 & honInforme.mes == 9 )}";
			e.StoreToPrinted = true;
		}

		public string Text99_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text99_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Builds one line from sp_Registro_Sel: nombre_rep, then ", Nº RUT ", rut_rep, a hyphen
		/// and dv_rep, ending in a space and CRLF. With rut_rep 11111111 and dv_rep 1, the middle
		/// reads "Nº RUT 11111111-1". Each field passes through the report's ToString(sender,
		/// value, true) helper before concatenation.
		/// </summary>
		public void Text100__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ToString(sender, sp_Registro_Sel.nombre_rep, true)+", Nº RUT "+ToString(sender, sp_Registro_Sel.rut_rep, true)+"-"+ToString(sender, sp_Registro_Sel.dv_rep, true)+" \r\n";
		}

		/// <summary>
		/// Month 10 of the loan series, resuming after the Text100 text line.
		/// </summary>
		public void Text101__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo ,honInforme.tipohonorario==1 & honInforme.mes == 10 )}";
			e.StoreToPrinted = true;
		}

		public string Text101_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text101_Sum).GetValue(), typeof(decimal), true));
		}

		public void Text102__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo ,honInforme.tipohonorario==1 & honInforme.mes == 11 )}";
			e.StoreToPrinted = true;
		}

		public string Text102_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text102_Sum).GetValue(), typeof(decimal), true));
		}

		/// <summary>
		/// Month 12 closes the monto_prestamo series.
		/// </summary>
		public void Text103__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = @"#%#{SumIf(GroupHeaderBand1,honInforme.monto_prestamo,honInforme.tipohonorario==1 & honInforme.mes == 12 )}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// End handler for the last loan month; like the others, it returns only formatted text for
		/// display.
		/// </summary>
		public string Text103_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return string.Format("{0:N0}", (decimal)StiReport.ChangeType(((StiAggregateFunctionService)this.Text103_Sum).GetValue(), typeof(decimal), true));
		}
	}
}
