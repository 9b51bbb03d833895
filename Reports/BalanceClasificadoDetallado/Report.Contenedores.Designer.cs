#region StiUsing
using System;
using System.Drawing.Printing;
using System.Windows.Forms;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
#endregion StiUsing

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region StiInitReport
        /// <summary>
        /// This is one part of the report setup for the partial class. It finishes placing
        /// components on Page2, wires band events, registers aggregates, fills every container,
        /// builds the page list and declares the data sources. Each component gets both a Page and
        /// a Parent. Page tells the engine which page it belongs to, and Parent tells it which band
        /// holds it. If the two disagree, the component lands in the wrong place or is skipped.
        /// </summary>
        public void InitializeComponent4()
        {    
            #region Components

            Text83.Parent = DataBand4;
            Text84.Page = Page2;
            Text84.Parent = DataBand4;
            Text85.Page = Page2;
            Text85.Parent = DataBand4;
            Text86.Page = Page2;
            Text86.Parent = DataBand4;
            GroupFooterBand4.Page = Page2;
            GroupFooterBand4.Parent = Page2;
            Text87.Page = Page2;
            Text87.Parent = GroupFooterBand4;
            Text88.Page = Page2;
            Text88.Parent = GroupFooterBand4;
            Text89.Page = Page2;
            Text89.Parent = GroupFooterBand4;
            Text90.Page = Page2;
            Text90.Parent = GroupFooterBand4;
            Text91.Page = Page2;
            Text91.Parent = GroupFooterBand4;
            Text92.Page = Page2;
            Text92.Parent = GroupFooterBand4;
            FooterBand4.Page = Page2;
            FooterBand4.Parent = Page2;
            Text93.Page = Page2;
            Text93.Parent = FooterBand4;
            Text94.Page = Page2;
            Text94.Parent = FooterBand4;
            Text95.Page = Page2;
            Text95.Parent = FooterBand4;
            Text96.Page = Page2;
            Text96.Parent = FooterBand4;
            Text97.Page = Page2;
            Text97.Parent = FooterBand4;
            FooterBand5.Page = Page2;
            FooterBand5.Parent = Page2;
            Text98.Page = Page2;
            Text98.Parent = FooterBand5;
            Text99.Page = Page2;
            Text99.Parent = FooterBand5;
            Text100.Page = Page2;
            Text100.Parent = FooterBand5;
            Text101.Page = Page2;
            Text101.Parent = FooterBand5;
            Text102.Page = Page2;
            Text102.Parent = FooterBand5;
            GroupHeaderBand5.Page = Page2;
            GroupHeaderBand5.Parent = Page2;
            DataBand5.Page = Page2;
            DataBand5.Parent = Page2;
            Text103.Page = Page2;
            Text103.Parent = DataBand5;
            Text104.Page = Page2;
            Text104.Parent = DataBand5;
            Text105.Page = Page2;
            Text105.Parent = DataBand5;
            Text106.Page = Page2;
            Text106.Parent = DataBand5;
            GroupFooterBand5.Page = Page2;
            GroupFooterBand5.Parent = Page2;
            Text107.Page = Page2;
            Text107.Parent = GroupFooterBand5;
            Text108.Page = Page2;
            Text108.Parent = GroupFooterBand5;
            Text109.Page = Page2;
            Text109.Parent = GroupFooterBand5;
            Text110.Page = Page2;
            Text110.Parent = GroupFooterBand5;
            Text111.Page = Page2;
            Text111.Parent = GroupFooterBand5;
            Text112.Page = Page2;
            Text112.Parent = GroupFooterBand5;
            DataBand6.Page = Page2;
            DataBand6.Parent = Page2;
            Text126.Page = Page2;
            Text126.Parent = DataBand6;
            Text127.Page = Page2;
            Text127.Parent = DataBand6;
            Text120.Page = Page2;
            Text120.Parent = DataBand6;
            FooterBand6.Page = Page2;
            FooterBand6.Parent = Page2;
            Text113.Page = Page2;
            Text113.Parent = FooterBand6;
            Text114.Page = Page2;
            Text114.Parent = FooterBand6;
            Text115.Page = Page2;
            Text115.Parent = FooterBand6;
            Text116.Page = Page2;
            Text116.Parent = FooterBand6;
            Text117.Page = Page2;
            Text117.Parent = FooterBand6;
            ReportSummaryBand2.Page = Page2;
            ReportSummaryBand2.Parent = Page2;
            Text43.Page = Page2;
            Text43.Parent = ReportSummaryBand2;
            Text44.Page = Page2;
            Text44.Parent = ReportSummaryBand2;
            Text118.Page = Page2;
            Text118.Parent = ReportSummaryBand2;
            Text121.Page = Page2;
            Text121.Parent = ReportSummaryBand2;
            Text122.Page = Page2;
            Text122.Parent = ReportSummaryBand2;
            #endregion Components

            #region ComponentEvents
            // Every group header and data band gets three handlers: BeginRender before it starts,
            // Rendering each time it outputs (once per row for a data band), and EndRender when it
            // finishes. The handler methods live elsewhere in this partial class. A band added
            // later needs all three wired here to behave like the others.
            this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            this.DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
            this.GroupHeaderBand3.BeginRender += new System.EventHandler(this.GroupHeaderBand3__BeginRender);
            this.DataBand3.BeginRender += new System.EventHandler(this.DataBand3__BeginRender);
            this.GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
            this.DataBand2.BeginRender += new System.EventHandler(this.DataBand2__BeginRender);
            this.GroupHeaderBand4.BeginRender += new System.EventHandler(this.GroupHeaderBand4__BeginRender);
            this.DataBand4.BeginRender += new System.EventHandler(this.DataBand4__BeginRender);
            this.GroupHeaderBand5.BeginRender += new System.EventHandler(this.GroupHeaderBand5__BeginRender);
            this.DataBand5.BeginRender += new System.EventHandler(this.DataBand5__BeginRender);
            this.DataBand6.BeginRender += new System.EventHandler(this.DataBand6__BeginRender);
            this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            this.DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
            this.GroupHeaderBand3.EndRender += new System.EventHandler(this.GroupHeaderBand3__EndRender);
            this.DataBand3.EndRender += new System.EventHandler(this.DataBand3__EndRender);
            this.GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
            this.DataBand2.EndRender += new System.EventHandler(this.DataBand2__EndRender);
            this.GroupHeaderBand4.EndRender += new System.EventHandler(this.GroupHeaderBand4__EndRender);
            this.DataBand4.EndRender += new System.EventHandler(this.DataBand4__EndRender);
            this.GroupHeaderBand5.EndRender += new System.EventHandler(this.GroupHeaderBand5__EndRender);
            this.DataBand5.EndRender += new System.EventHandler(this.DataBand5__EndRender);
            this.DataBand6.EndRender += new System.EventHandler(this.DataBand6__EndRender);
            this.GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
            this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            this.GroupHeaderBand3.Rendering += new System.EventHandler(this.GroupHeaderBand3__Rendering);
            this.DataBand3.Rendering += new System.EventHandler(this.DataBand3__Rendering);
            this.GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
            this.DataBand2.Rendering += new System.EventHandler(this.DataBand2__Rendering);
            this.GroupHeaderBand4.Rendering += new System.EventHandler(this.GroupHeaderBand4__Rendering);
            this.DataBand4.Rendering += new System.EventHandler(this.DataBand4__Rendering);
            this.GroupHeaderBand5.Rendering += new System.EventHandler(this.GroupHeaderBand5__Rendering);
            this.DataBand5.Rendering += new System.EventHandler(this.DataBand5__Rendering);
            this.DataBand6.Rendering += new System.EventHandler(this.DataBand6__Rendering);
            // This is a report-level EndRender handler. It runs once, after every page and band
            // has rendered, so it sees final totals rather than partial ones.
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            #endregion ComponentEvents

            #region Aggregate
            // Every aggregate object used by a total must be listed here, or the engine never
            // resets or accumulates it and that total stays empty. A suffix such as _Sum1 or _Sum2
            // gives one text component several separate totals. Text121 and Text122 each need four
            // entries (_Sum1 to _Sum4), and each of those is counted separately.
            this.AggregateFunctions = new object[] {
                Text10_Sum,
                Text12_Sum,
                Text74_Sum,
                Text75_Sum,
                Text13_Sum1,
                Text14_Sum1,
                Text66_Sum,
                Text67_Sum,
                Text76_Sum,
                Text77_Sum,
                Text13_Sum2,
                Text14_Sum2,
                Text40_Sum,
                Text42_Sum,
                Text81_Sum,
                Text82_Sum,
                Text101_Sum1,
                Text102_Sum1,
                Text121_Sum1,
                Text122_Sum1,
                Text89_Sum,
                Text90_Sum,
                Text96_Sum,
                Text97_Sum,
                Text101_Sum2,
                Text102_Sum2,
                Text121_Sum2,
                Text122_Sum2,
                Text109_Sum,
                Text110_Sum,
                Text116_Sum1,
                Text117_Sum1,
                Text121_Sum3,
                Text122_Sum3,
                Text116_Sum2,
                Text117_Sum2,
                Text121_Sum4,
                Text122_Sum4
            };
            #endregion Aggregate

            #region AddContainers
            // Each container is cleared before its children are added. This keeps a second run of
            // this method from doubling the components. The array order is also the order in which
            // the engine lays them out.
            PageHeaderBand1.Components.Clear();
            PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text73,
            			this.Text22,
            			this.Text23,
            			this.Text27,
            			this.Text41,
            			this.Text1,
            			this.Text20,
            			this.Text15,
            			this.Text155,
            			this.Text57,
            			this.Text59});
            // The column header band for the first page holds the captions shown above the detail
            // rows.
            HeaderBand1.Components.Clear();
            HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text2,
            			this.Text3,
            			this.Text4,
            			this.Text24,
            			this.Text45});
            DataBand1.Components.Clear();
            DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text5,
            			this.Text6,
            			this.Text7,
            			this.Text19});
            GroupFooterBand1.Components.Clear();
            GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text8,
            			this.Text9,
            			this.Text10,
            			this.Text12,
            			this.Text18,
            			this.Text21});
            // FooterBand1 closes DataBand1. Its Text74 and Text75 are backed by Text74_Sum and
            // Text75_Sum in the aggregate list.
            FooterBand1.Components.Clear();
            FooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text54,
            			this.Text55,
            			this.Text56,
            			this.Text74,
            			this.Text75});
            DataBand3.Components.Clear();
            DataBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text60,
            			this.Text61,
            			this.Text62,
            			this.Text63});
            GroupFooterBand3.Components.Clear();
            GroupFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text64,
            			this.Text65,
            			this.Text66,
            			this.Text67,
            			this.Text68,
            			this.Text69});
            // FooterBand2 closes DataBand3 in the same way, with totals from Text76_Sum and
            // Text77_Sum.
            FooterBand2.Components.Clear();
            FooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text70,
            			this.Text71,
            			this.Text72,
            			this.Text76,
            			this.Text77});
            // The first page's summary, Text13 and Text14, draws on two aggregate sets each (_Sum1
            // and _Sum2). Both sets must stay registered for these figures to be complete.
            ReportSummaryBand1.Components.Clear();
            ReportSummaryBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text11,
            			this.Text13,
            			this.Text14,
            			this.Text35,
            			this.Text36});
            Page1.Components.Clear();
            // This array sets the layout of the first page. GroupHeaderBand1 must come directly
            // before DataBand1, and GroupHeaderBand3 directly before DataBand3, or the grouping
            // attaches to the wrong band. Each footer must follow the data band it totals.
            // ReportSummaryBand1 goes last so it prints after both sections.
            Page1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.PageHeaderBand1,
            			this.HeaderBand1,
            			this.GroupHeaderBand1,
            			this.DataBand1,
            			this.GroupFooterBand1,
            			this.FooterBand1,
            			this.GroupHeaderBand3,
            			this.DataBand3,
            			this.GroupFooterBand3,
            			this.FooterBand2,
            			this.ReportSummaryBand1});
            PageHeaderBand2.Components.Clear();
            PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text46,
            			this.Text51,
            			this.Text52,
            			this.Text16,
            			this.Text17,
            			this.Text47,
            			this.Text48,
            			this.Text49,
            			this.Text50,
            			this.Text58,
            			this.Text119});
            HeaderBand2.Components.Clear();
            HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text25,
            			this.Text26,
            			this.Text28,
            			this.Text31,
            			this.Text53});
            DataBand2.Components.Clear();
            DataBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text32,
            			this.Text33,
            			this.Text34,
            			this.Text37});
            GroupFooterBand2.Components.Clear();
            GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text38,
            			this.Text39,
            			this.Text40,
            			this.Text42,
            			this.Text29,
            			this.Text30});
            FooterBand3.Components.Clear();
            FooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text78,
            			this.Text79,
            			this.Text80,
            			this.Text81,
            			this.Text82});
            DataBand4.Components.Clear();
            DataBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text83,
            			this.Text84,
            			this.Text85,
            			this.Text86});
            GroupFooterBand4.Components.Clear();
            GroupFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text87,
            			this.Text88,
            			this.Text89,
            			this.Text90,
            			this.Text91,
            			this.Text92});
            FooterBand4.Components.Clear();
            FooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text93,
            			this.Text94,
            			this.Text95,
            			this.Text96,
            			this.Text97});
            FooterBand5.Components.Clear();
            FooterBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text98,
            			this.Text99,
            			this.Text100,
            			this.Text101,
            			this.Text102});
            DataBand5.Components.Clear();
            DataBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text103,
            			this.Text104,
            			this.Text105,
            			this.Text106});
            GroupFooterBand5.Components.Clear();
            GroupFooterBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text107,
            			this.Text108,
            			this.Text109,
            			this.Text110,
            			this.Text111,
            			this.Text112});
            // DataBand6 holds three text components, not the four the other data bands have.
            DataBand6.Components.Clear();
            DataBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text126,
            			this.Text127,
            			this.Text120});
            FooterBand6.Components.Clear();
            FooterBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text113,
            			this.Text114,
            			this.Text115,
            			this.Text116,
            			this.Text117});
            // In the second page's summary, Text121 and Text122 each draw on four aggregate sets.
            // Removing any one of them changes the printed total.
            ReportSummaryBand2.Components.Clear();
            ReportSummaryBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.Text43,
            			this.Text44,
            			this.Text118,
            			this.Text121,
            			this.Text122});
            Page2.Components.Clear();
            // Bands render in the order of this array. Each group header binds to the data band
            // that follows it. Each group footer and footer belongs to the data band before it, so
            // FooterBand4 and FooterBand5 both close DataBand4. DataBand6 has no group header, so
            // its rows are not grouped; FooterBand6 follows it. ReportSummaryBand2 must stay last
            // so it prints once, after every section on this page.
            Page2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            			this.PageHeaderBand2,
            			this.HeaderBand2,
            			this.GroupHeaderBand2,
            			this.DataBand2,
            			this.GroupFooterBand2,
            			this.FooterBand3,
            			this.GroupHeaderBand4,
            			this.DataBand4,
            			this.GroupFooterBand4,
            			this.FooterBand4,
            			this.FooterBand5,
            			this.GroupHeaderBand5,
            			this.DataBand5,
            			this.GroupFooterBand5,
            			this.DataBand6,
            			this.FooterBand6,
            			this.ReportSummaryBand2});
            #endregion AddContainers

            #region ChangeCollections
            // The page list is rebuilt the same way. Page1 renders before Page2, so its sections
            // always come first in the output.
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] { 
            					Page1,
            					Page2});
            #endregion ChangeCollections

            #region DataSource
            // Column names and types must match what the stored procedure returns, because the
            // engine binds columns by name. saldoMes and saldoAcumulado are decimal so monthly and
            // year-to-date balances add up exactly in the group and section totals. Every row
            // needs all six columns, even when a balance is zero.
            this.sp_conBalanceClasDetActivos.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("EERR", "EERR", "EERR", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcionEERR", "descripcionEERR", "descripcionEERR", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoMes", "saldoMes", "saldoMes", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoAcumulado", "saldoAcumulado", "saldoAcumulado", typeof(decimal))});
            // These three parameters (@mes, @periodo, @unegocio) select the month, year and
            // business unit. The three balance sources declare the same set, so all sections of
            // one run use the same period and unit.
            this.sp_conBalanceClasDetActivos.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@mes", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@periodo", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@unegocio", 8, 0)});
            this.DataSources.Add(this.sp_conBalanceClasDetActivos);
            // The source is marked as a stored procedure so its command runs as a procedure name.
            // The same setting is applied to the liabilities and results sources.
            this.sp_conBalanceClasDetActivos.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // This source has the same column layout as the assets source. A band written for one
            // can read the other without changing field names.
            this.sp_conBalanceClasDetPasivos.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("EERR", "EERR", "EERR", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcionEERR", "descripcionEERR", "descripcionEERR", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoMes", "saldoMes", "saldoMes", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoAcumulado", "saldoAcumulado", "saldoAcumulado", typeof(decimal))});
            this.sp_conBalanceClasDetPasivos.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@mes", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@periodo", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@unegocio", 8, 0)});
            this.DataSources.Add(this.sp_conBalanceClasDetPasivos);
            this.sp_conBalanceClasDetPasivos.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // This source supplies the company data for the header and declares no parameters.
            // Most columns are strings or ints. fecha_resol and fecha_resol_bol are DateTime, so
            // any formatting of them happens in the expressions that display them.
            this.sp_Registro_Sel.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idcomuna", "idcomuna", "idcomuna", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("empresa", "empresa", "empresa", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rutemp", "rutemp", "rutemp", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("digemp", "digemp", "digemp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("diremp", "diremp", "diremp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("regemp", "regemp", "regemp", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("ciudad", "ciudad", "ciudad", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fonemp1", "fonemp1", "fonemp1", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("faxemp1", "faxemp1", "faxemp1", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("emaemp", "emaemp", "emaemp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("giremp", "giremp", "giremp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_postal", "codigo_postal", "codigo_postal", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_actividad", "codigo_actividad", "codigo_actividad", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_rep", "nombre_rep", "nombre_rep", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut_rep", "rut_rep", "rut_rep", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("dv_rep", "dv_rep", "dv_rep", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("giro", "giro", "giro", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("oficina_sii", "oficina_sii", "oficina_sii", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol", "fecha_resol", "fecha_resol", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol", "numero_resol", "numero_resol", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("observaciones", "observaciones", "observaciones", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut_firmante", "rut_firmante", "rut_firmante", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol_bol", "fecha_resol_bol", "fecha_resol_bol", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol_bol", "numero_resol_bol", "numero_resol_bol", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_Acepta", "nombre_Acepta", "nombre_Acepta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("pais", "pais", "pais", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("num_legal", "num_legal", "num_legal", typeof(string))});
            this.DataSources.Add(this.sp_Registro_Sel);
            // The results source has a different shape from the other two. It has an int tipo
            // column instead of the account columns, and saldoAcumulado is listed before saldoMes.
            // Columns are matched by name, so this ordering has no effect on binding.
            this.sp_conBalanceClasDetResultado.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoAcumulado", "saldoAcumulado", "saldoAcumulado", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("saldoMes", "saldoMes", "saldoMes", typeof(decimal))});
            this.sp_conBalanceClasDetResultado.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@mes", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@periodo", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@unegocio", 8, 0)});
            this.DataSources.Add(this.sp_conBalanceClasDetResultado);
            this.sp_conBalanceClasDetResultado.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // The data sources above are declared before the database is added. The Connecting
            // handlers are attached only after this point.
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("Conexión", "Conexión", @"Integrated Security=False;Data Source= db.example,49970;Initial Catalog=ErpDb_00000000", false));
            #endregion DataSource

            #region ComponentEvents
            // Connecting fires each time a source is about to open its connection. Attaching one
            // handler per source lets each adjust its own command before it runs. A new data
            // source that needs the same treatment needs its own line here.
            sp_conBalanceClasDetActivos.Connecting += Getsp_conBalanceClasDetActivos_SqlCommand;
            sp_conBalanceClasDetPasivos.Connecting += Getsp_conBalanceClasDetPasivos_SqlCommand;
            sp_Registro_Sel.Connecting += Getsp_Registro_Sel_SqlCommand;
            sp_conBalanceClasDetResultado.Connecting += Getsp_conBalanceClasDetResultado_SqlCommand;
            #endregion ComponentEvents
        }
        #endregion StiInitReport
    
    }
}
