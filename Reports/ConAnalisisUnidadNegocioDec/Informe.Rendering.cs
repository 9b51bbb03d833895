/*
 * Accumulates debit and credit totals for a Stimulsoft report as its bands render, then fills
 * three text components once rendering ends. Each band or group-header rendering handler passes
 * the current row's debe and haber fields from sp_conAnalisisUnidad into that band's sum
 * aggregators through CalcItem. The end-of-render handler is the last step, so the values it
 * assigns are computed after all rows have been fed in.
 */
#region Using
using System;
using System.Drawing.Printing;
using System.Drawing.Drawing2D;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Chart;
using Stimulsoft.Report.Components.TextFormats;
#endregion

namespace Reports
{
	public partial class Informe : Stimulsoft.Report.StiReport
	{
		/// <summary>
		/// Every render of this group header adds the current row's debe to Text159_Sum and its
		/// haber to Text160_Sum.
		/// </summary>
		public void GroupHeaderBand7__Rendering(object sender, System.EventArgs e)
		{
			this.Text159_Sum.CalcItem(sp_conAnalisisUnidad.debe);
			this.Text160_Sum.CalcItem(sp_conAnalisisUnidad.haber);
			// Text161 has two aggregators fed with opposite fields, haber into Sum1 and debe into
			// Sum2, so its shown value draws on both totals; swapping the fields would swap what
			// each slot holds.
			this.Text161_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text161_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
		}

		/// <summary>
		/// This handler follows the same four-call pattern on a data band, so it runs for each data
		/// row rather than once per group.
		/// </summary>
		public void DataBand2__Rendering(object sender, System.EventArgs e)
		{
			this.Text154_Sum.CalcItem(sp_conAnalisisUnidad.debe);
			this.Text155_Sum.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text156_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text156_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
		}

		public void GroupHeaderBand3__Rendering(object sender, System.EventArgs e)
		{
			this.Text71_Sum.CalcItem(sp_conAnalisisUnidad.debe);
			this.Text72_Sum.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text74_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text74_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
		}

		public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
		{
			this.Text31_Sum.CalcItem(sp_conAnalisisUnidad.debe);
			this.Text32_Sum.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text33_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text33_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
		}

		/// <summary>
		/// Although the handler is named for sp_conAnalisisCtaCte, its values come from
		/// sp_conAnalisisUnidad, like every other handler here.
		/// </summary>
		public void Datasp_conAnalisisCtaCte__Rendering(object sender, System.EventArgs e)
		{
			this.Text76_Sum.CalcItem(sp_conAnalisisUnidad.debe);
			this.Text77_Sum.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text78_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text78_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
		}

		public void GroupHeaderBand4__Rendering(object sender, System.EventArgs e)
		{
			this.Text80_Sum.CalcItem(sp_conAnalisisUnidad.debe);
			this.Text81_Sum.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text82_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text82_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
		}

		public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
		{
			this.Text66_Sum.CalcItem(sp_conAnalisisUnidad.debe);
			this.Text67_Sum.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text68_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text68_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
		}

		public void DataBand1__Rendering(object sender, System.EventArgs e)
		{
			this.Text84_Sum.CalcItem(sp_conAnalisisUnidad.debe);
			this.Text85_Sum.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text86_Sum1.CalcItem(sp_conAnalisisUnidad.haber);
			this.Text86_Sum2.CalcItem(sp_conAnalisisUnidad.debe);
		}

		public void InformeWordsToEnd__EndRender(object sender, System.EventArgs e)
		{
			// SetText with an StiGetValue delegate hands the text over to Text122_GetValue_End
			// instead of assigning a fixed string.
			this.Text122.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text122_GetValue_End));
			this.Text89.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text89_GetValue_End));
			this.Text91.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text91_GetValue_End));
		}
	}
}
