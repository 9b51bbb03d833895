/*
 * Accumulates report totals by feeding each rendered row's saldoMes and saldoAcumulado values into
 * aggregate services, then re-points two text components at end-of-render value getters. The
 * Rendering handlers are the only code shown that writes to these aggregate fields, which belong
 * to the partial Report class. Each handler reads whichever row of its data source is current when
 * the band renders, so accumulation follows the engine's render order. DataBand6 reads
 * sp_conBalanceClasDetResultado, while the other five handlers read sp_conBalanceClasDetPasivos.
 */
using System;
using System.Drawing.Drawing2D;
using System.Collections.Generic;
using System.Net.Mail;
using System.Net.Mime;
using System.Xml.Serialization;
using System.Security.Cryptography;
using Stimulsoft.Base;
using Stimulsoft.Base.Json;
using Stimulsoft.Report;
using Stimulsoft.Base.Serializing;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using Stimulsoft.Base.Drawing;
using System.Drawing.Imaging;
using Stimulsoft.Report.Export;
using Stimulsoft.Base.Localization;
using Stimulsoft.Base.Json.Linq;

namespace Reports
{
	public partial class Report : Stimulsoft.Report.StiReport
	{
		#region StiReport
        /// <summary>
        /// Runs each time this group header renders, so it adds one row's values per group: the row
        /// that is current at that moment, not every row in the group.
        /// </summary>
        public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
        {
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text40_Sum).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text42_Sum).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);

        }

        /// <summary>
        /// Adds each detail row to three separate accumulator pairs, one pair each for the
        /// Text81/82, Text101/102 and Text121/122 families. Each suffixed field keeps its own
        /// total, so Text101_Sum1 counts only rows from this band. If the services sum, rows with
        /// saldoMes 100, 200 and -50 leave 250 in each of the three saldoMes accumulators.
        /// </summary>
        public void DataBand2__Rendering(object sender, System.EventArgs e)
        {
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text81_Sum).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text82_Sum).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text101_Sum1).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text102_Sum1).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text121_Sum1).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text122_Sum1).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);
        }

        /// <summary>
        /// Like GroupHeaderBand2, this adds the current row once per group, into its own Text89 and
        /// Text90 accumulators.
        /// </summary>
        public void GroupHeaderBand4__Rendering(object sender, System.EventArgs e)
        {
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text89_Sum).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text90_Sum).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);

        }

        /// <summary>
        /// Uses the _Sum2 instances of Text101/102 and Text121/122, so these totals stay apart from
        /// the _Sum1 instances that DataBand2 feeds.
        /// </summary>
        public void DataBand4__Rendering(object sender, System.EventArgs e)
        {
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text96_Sum).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text97_Sum).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text101_Sum2).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text102_Sum2).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text121_Sum2).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text122_Sum2).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);
        }

        /// <summary>
        /// Adds the current row once per group header render.
        /// </summary>
        public void GroupHeaderBand5__Rendering(object sender, System.EventArgs e)
        {
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text109_Sum).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text110_Sum).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);

        }

        /// <summary>
        /// Feeds the third Text121/122 pair and its own Text116/117 pair.
        /// </summary>
        public void DataBand5__Rendering(object sender, System.EventArgs e)
        {
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text116_Sum1).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text117_Sum1).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text121_Sum3).CalcItem((object)sp_conBalanceClasDetPasivos.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text122_Sum3).CalcItem((object)sp_conBalanceClasDetPasivos.saldoAcumulado);

        }

        /// <summary>
        /// The only handler here that reads the Resultado source. The _Sum4 instances of
        /// Text121/122 and the _Sum2 instances of Text116/117 therefore hold Resultado rows, while
        /// their other instances hold Pasivos rows.
        /// </summary>
        public void DataBand6__Rendering(object sender, System.EventArgs e)
        {
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text116_Sum2).CalcItem((object)sp_conBalanceClasDetResultado.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text117_Sum2).CalcItem((object)sp_conBalanceClasDetResultado.saldoAcumulado);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text121_Sum4).CalcItem((object)sp_conBalanceClasDetResultado.saldoMes);
((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text122_Sum4).CalcItem((object)sp_conBalanceClasDetResultado.saldoAcumulado);
        }
        #endregion StiReport

        /// <summary>
        /// Runs after rendering finishes and gives Text1 and Text51 new value delegates. When the
        /// engine evaluates their text later, Text1_GetValue_End and Text51_GetValue_End run after
        /// the band handlers have fed every row.
        /// </summary>
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
			((Stimulsoft.Report.Components.StiSimpleText)Text1).SetText(new Stimulsoft.Report.Components.StiGetValue(Text1_GetValue_End));
			((Stimulsoft.Report.Components.StiSimpleText)Text51).SetText(new Stimulsoft.Report.Components.StiGetValue(Text51_GetValue_End));
        }
	}
}
