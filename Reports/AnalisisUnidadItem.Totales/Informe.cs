/*
 * Accumulates running totals for a Stimulsoft report built on the sp_conAnalisisUnidad data
 * source. Each rendering handler passes the current debe and haber values to the CalcItem method
 * of its paired accumulators, one set for debe and one for haber. The end-render handler then
 * resets the text of two components from value methods, so they can show figures gathered during
 * rendering.
 */
using System;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
namespace Reports
{
	/// <summary>
	/// Summary description for Report.
	/// </summary>
	public partial class Informe : StiReport
	{
		#region .Designer code
		
			#region .Designer event handlers

					/// <summary>
					/// Each time this band renders, debe goes to Sum1 and haber to Sum2, so these
					/// totals count only rows current at those moments.
					/// </summary>
					public void GroupHeaderBand5__Rendering(object sender, System.EventArgs e)
                    {
                        Text97_Sum1.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text97_Sum2.CalcItem(this.sp_conAnalisisUnidad.haber);
		            }
					/// <summary>
					/// The same debe value feeds two separate accumulators, and likewise haber, so
					/// each pair keeps its own total of identical inputs.
					/// </summary>
					public void GroupHeaderBand3__Rendering(object sender, System.EventArgs e)
                    {
                        Text71_Sum.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text72_Sum.CalcItem(this.sp_conAnalisisUnidad.haber);
						Text74_Sum1.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text74_Sum2.CalcItem(this.sp_conAnalisisUnidad.haber);
		            }
					/// <summary>
					/// Adds the current debe to three accumulators and the current haber to three
					/// others, the widest fan-out of any handler here.
					/// </summary>
					public void Datasp_conAnalisisCtaCte__Rendering(object sender, System.EventArgs e)
                    {
                        Text76_Sum.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text77_Sum.CalcItem(this.sp_conAnalisisUnidad.haber);
						Text78_Sum1.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text78_Sum2.CalcItem(this.sp_conAnalisisUnidad.haber);
						Text87_Sum.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text90_Sum.CalcItem(this.sp_conAnalisisUnidad.haber);
		            }
					public void GroupHeaderBand4__Rendering(object sender, System.EventArgs e)
                    {
                        Text70_Sum.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text80_Sum.CalcItem(this.sp_conAnalisisUnidad.haber);
		            }
					public void GroupHeaderBand6__Rendering(object sender, System.EventArgs e)
                    {
                        Text81_Sum1.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text81_Sum2.CalcItem(this.sp_conAnalisisUnidad.haber);
		            }
					public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
                    {
                        Text83_Sum.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text84_Sum.CalcItem(this.sp_conAnalisisUnidad.haber);
						Text85_Sum1.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text85_Sum2.CalcItem(this.sp_conAnalisisUnidad.haber);
		            }
					public void DataBand1__Rendering(object sender, System.EventArgs e)
                    {
                        Text91_Sum1.CalcItem(this.sp_conAnalisisUnidad.debe);
						Text91_Sum2.CalcItem(this.sp_conAnalisisUnidad.haber);
		            }

					/// <summary>
					/// Running after rendering ends lets Text89_GetValue_End and
					/// Text48_GetValue_End read the finished totals rather than partial ones.
					/// </summary>
					public void InformeWordsToEnd__EndRender(object sender, System.EventArgs e)
					{
						this.Text89.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text89_GetValue_End));
						this.Text48.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text48_GetValue_End));
}
			
			#endregion
		#endregion
	}
}
