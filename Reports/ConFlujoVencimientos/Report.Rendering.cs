/*
 * Feeds the current row of sp_conAnalisisCtaCte into the report's running-sum components as each
 * band renders, then rebinds three text components once rendering ends. Each Rendering handler
 * calls CalcItem on its own set of *_Sum accumulators with the row's saldo, tramo1 to tramo6 and
 * vencido fields. The handlers keep no state of their own: the accumulated totals live in the
 * report's components.
 */
#region Using directives

using System;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Drawing.Imaging;

#endregion

namespace Reports
{
	public partial class Report : Stimulsoft.Report.StiReport
	{
		#region Event handlers
		/// <summary>
		/// Unlike the other handlers, this one feeds saldo into three accumulators and vencido into
		/// two, so those accumulators receive identical values. With rows of saldo 100 and 50,
		/// Text80, Text102 and Text160 each receive 100 and then 50.
		/// </summary>
		public void GroupHeaderBand4__Rendering(object sender, System.EventArgs e)
		{
			Text80_Sum.CalcItem(sp_conAnalisisCtaCte.saldo);
			Text67_Sum.CalcItem(sp_conAnalisisCtaCte.vencido);
			Text102_Sum.CalcItem(sp_conAnalisisCtaCte.saldo);
			Text103_Sum.CalcItem(sp_conAnalisisCtaCte.tramo1);
			Text104_Sum.CalcItem(sp_conAnalisisCtaCte.tramo2);
			Text109_Sum.CalcItem(sp_conAnalisisCtaCte.tramo3);
			Text110_Sum.CalcItem(sp_conAnalisisCtaCte.tramo4);
			Text111_Sum.CalcItem(sp_conAnalisisCtaCte.tramo5);
			Text112_Sum.CalcItem(sp_conAnalisisCtaCte.tramo6);
			Text137_Sum.CalcItem(sp_conAnalisisCtaCte.vencido);
			Text160_Sum.CalcItem(sp_conAnalisisCtaCte.saldo);
		}

		/// <summary>
		/// Eight accumulators in a fixed order: saldo, tramo1 to tramo6, then vencido. The handlers
		/// below repeat this layout, each with its own Text components. A field added to one level
		/// must also be added to every other handler that should total it.
		/// </summary>
		public void GroupHeaderBand3__Rendering(object sender, System.EventArgs e)
		{
			Text114_Sum.CalcItem(sp_conAnalisisCtaCte.saldo);
			Text115_Sum.CalcItem(sp_conAnalisisCtaCte.tramo1);
			Text116_Sum.CalcItem(sp_conAnalisisCtaCte.tramo2);
			Text117_Sum.CalcItem(sp_conAnalisisCtaCte.tramo3);
			Text118_Sum.CalcItem(sp_conAnalisisCtaCte.tramo4);
			Text119_Sum.CalcItem(sp_conAnalisisCtaCte.tramo5);
			Text120_Sum.CalcItem(sp_conAnalisisCtaCte.tramo6);
			Text138_Sum.CalcItem(sp_conAnalisisCtaCte.vencido);
		}

		/// <summary>
		/// Data band rendering fires once per row, so these accumulators gain one value per
		/// rendered row.
		/// </summary>
		public void DataBand1__Rendering(object sender, System.EventArgs e)
		{
			Text122_Sum.CalcItem(sp_conAnalisisCtaCte.saldo);
			Text123_Sum.CalcItem(sp_conAnalisisCtaCte.tramo1);
			Text124_Sum.CalcItem(sp_conAnalisisCtaCte.tramo2);
			Text125_Sum.CalcItem(sp_conAnalisisCtaCte.tramo3);
			Text126_Sum.CalcItem(sp_conAnalisisCtaCte.tramo4);
			Text127_Sum.CalcItem(sp_conAnalisisCtaCte.tramo5);
			Text128_Sum.CalcItem(sp_conAnalisisCtaCte.tramo6);
			Text142_Sum.CalcItem(sp_conAnalisisCtaCte.vencido);
		}

		public void GroupHeaderBand6__Rendering(object sender, System.EventArgs e)
		{
			Text166_Sum.CalcItem(sp_conAnalisisCtaCte.saldo);
			Text167_Sum.CalcItem(sp_conAnalisisCtaCte.tramo1);
			Text168_Sum.CalcItem(sp_conAnalisisCtaCte.tramo2);
			Text169_Sum.CalcItem(sp_conAnalisisCtaCte.tramo3);
			Text170_Sum.CalcItem(sp_conAnalisisCtaCte.tramo4);
			Text171_Sum.CalcItem(sp_conAnalisisCtaCte.tramo5);
			Text172_Sum.CalcItem(sp_conAnalisisCtaCte.tramo6);
			Text196_Sum.CalcItem(sp_conAnalisisCtaCte.vencido);

		}

		public void GroupHeaderBand5__Rendering(object sender, System.EventArgs e)
		{
			Text176_Sum.CalcItem(sp_conAnalisisCtaCte.saldo);
			Text177_Sum.CalcItem(sp_conAnalisisCtaCte.tramo1);
			Text178_Sum.CalcItem(sp_conAnalisisCtaCte.tramo2);
			Text179_Sum.CalcItem(sp_conAnalisisCtaCte.tramo3);
			Text180_Sum.CalcItem(sp_conAnalisisCtaCte.tramo4);
			Text181_Sum.CalcItem(sp_conAnalisisCtaCte.tramo5);
			Text182_Sum.CalcItem(sp_conAnalisisCtaCte.tramo6);
			// The eighth total takes vencido, as the other levels do.
			Text197_Sum.CalcItem(sp_conAnalisisCtaCte.vencido);
		}

		public void DataBand2__Rendering(object sender, System.EventArgs e)
		{
			Text184_Sum.CalcItem(sp_conAnalisisCtaCte.saldo);
			Text185_Sum.CalcItem(sp_conAnalisisCtaCte.tramo1);
			Text186_Sum.CalcItem(sp_conAnalisisCtaCte.tramo2);
			Text187_Sum.CalcItem(sp_conAnalisisCtaCte.tramo3);
			Text188_Sum.CalcItem(sp_conAnalisisCtaCte.tramo4);
			Text189_Sum.CalcItem(sp_conAnalisisCtaCte.tramo5);
			Text190_Sum.CalcItem(sp_conAnalisisCtaCte.tramo6);
			Text198_Sum.CalcItem(sp_conAnalisisCtaCte.vencido);
		}

		/// <summary>
		/// Swaps the value getters of Text74, Text12 and Text139 for the *_GetValue_End delegates.
		/// Their text is therefore produced after all the CalcItem calls above have run.
		/// </summary>
		public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
		{
			Text74.SetText(new Stimulsoft.Report.Components.StiGetValue(Text74_GetValue_End));
			Text12.SetText(new Stimulsoft.Report.Components.StiGetValue(Text12_GetValue_End));
			Text139.SetText(new Stimulsoft.Report.Components.StiGetValue(Text139_GetValue_End));
		}
		#endregion
	}
}
