using System;
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using System.Drawing.Printing;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        public void InitializeComponent9()
        {
            #region Page_PorUniNeg Components
            // Text74 sits on ReportSummaryBand2, the grand-total band of the PorRut page. It is
            // also added to that band's Components list further down, and both links are needed
            // for it to render there.
            this.Text74.Parent = this.ReportSummaryBand2;
            // A page must point back to this report before it renders, so its expressions and
            // event handlers resolve against this instance.
            this.PorUniNeg.Report = this;
            // The watermark object is shared by reference. Changing it in code changes what the
            // PorUniNeg page prints.
            this.PorUniNeg.Watermark = this.PorUniNeg_Watermark;
            // Every band and text box gets both Page and Parent. Page gives the owning page for
            // page-level values such as page numbers. Parent gives the container whose coordinates
            // the component is placed in. If either is left unset, the component is laid out in
            // the wrong place or not at all.
            this.PageHeaderBand6.Page = this.PorUniNeg;
            this.PageHeaderBand6.Parent = this.PorUniNeg;
            this.Text234.Page = this.PorUniNeg;
            this.Text234.Parent = this.PageHeaderBand6;
            this.Text235.Page = this.PorUniNeg;
            this.Text235.Parent = this.PageHeaderBand6;
            this.Text236.Page = this.PorUniNeg;
            this.Text236.Parent = this.PageHeaderBand6;
            this.Text237.Page = this.PorUniNeg;
            this.Text237.Parent = this.PageHeaderBand6;
            this.Text238.Page = this.PorUniNeg;
            this.Text238.Parent = this.PageHeaderBand6;
            this.Text239.Page = this.PorUniNeg;
            this.Text239.Parent = this.PageHeaderBand6;
            this.Text240.Page = this.PorUniNeg;
            this.Text240.Parent = this.PageHeaderBand6;
            this.Text241.Page = this.PorUniNeg;
            this.Text241.Parent = this.PageHeaderBand6;
            this.PageFooterBand6.Page = this.PorUniNeg;
            this.PageFooterBand6.Parent = this.PorUniNeg;
            this.Text242.Page = this.PorUniNeg;
            this.Text242.Parent = this.PageFooterBand6;
            this.Text243.Page = this.PorUniNeg;
            this.Text243.Parent = this.PageFooterBand6;
            this.Text244.Page = this.PorUniNeg;
            this.Text244.Parent = this.PageFooterBand6;
            // GroupHeaderBand26 is the outermost grouping of this page. It comes before
            // GroupHeaderBand22 and 23 in the page's component list further down, and that order
            // fixes the nesting.
            this.GroupHeaderBand26.Page = this.PorUniNeg;
            this.GroupHeaderBand26.Parent = this.PorUniNeg;
            this.Text289.Page = this.PorUniNeg;
            this.Text289.Parent = this.GroupHeaderBand26;
            this.Text290.Page = this.PorUniNeg;
            this.Text290.Parent = this.GroupHeaderBand26;
            this.GroupHeaderBand22.Page = this.PorUniNeg;
            this.GroupHeaderBand22.Parent = this.PorUniNeg;
            this.Text245.Page = this.PorUniNeg;
            this.Text245.Parent = this.GroupHeaderBand22;
            this.Text246.Page = this.PorUniNeg;
            this.Text246.Parent = this.GroupHeaderBand22;
            this.Text247.Page = this.PorUniNeg;
            this.Text247.Parent = this.GroupHeaderBand22;
            this.GroupHeaderBand23.Page = this.PorUniNeg;
            this.GroupHeaderBand23.Parent = this.PorUniNeg;
            this.Text248.Page = this.PorUniNeg;
            this.Text248.Parent = this.GroupHeaderBand23;
            this.Text249.Page = this.PorUniNeg;
            this.Text249.Parent = this.GroupHeaderBand23;
            this.Text250.Page = this.PorUniNeg;
            this.Text250.Parent = this.GroupHeaderBand23;
            this.HeaderBand5.Page = this.PorUniNeg;
            this.HeaderBand5.Parent = this.PorUniNeg;
            this.Text251.Page = this.PorUniNeg;
            this.Text251.Parent = this.HeaderBand5;
            this.Text252.Page = this.PorUniNeg;
            this.Text252.Parent = this.HeaderBand5;
            this.Text253.Page = this.PorUniNeg;
            this.Text253.Parent = this.HeaderBand5;
            this.Text254.Page = this.PorUniNeg;
            this.Text254.Parent = this.HeaderBand5;
            this.Text255.Page = this.PorUniNeg;
            this.Text255.Parent = this.HeaderBand5;
            this.Text256.Page = this.PorUniNeg;
            this.Text256.Parent = this.HeaderBand5;
            this.Text257.Page = this.PorUniNeg;
            this.Text257.Parent = this.HeaderBand5;
            this.Text258.Page = this.PorUniNeg;
            this.Text258.Parent = this.HeaderBand5;
            this.Text259.Page = this.PorUniNeg;
            this.Text259.Parent = this.HeaderBand5;
            this.Text260.Page = this.PorUniNeg;
            this.Text260.Parent = this.HeaderBand5;
            this.Text261.Page = this.PorUniNeg;
            this.Text261.Parent = this.HeaderBand5;
            this.Text262.Page = this.PorUniNeg;
            this.Text262.Parent = this.HeaderBand5;
            this.Text263.Page = this.PorUniNeg;
            this.Text263.Parent = this.HeaderBand5;
            this.GroupHeaderBand24.Page = this.PorUniNeg;
            this.GroupHeaderBand24.Parent = this.PorUniNeg;
            this.GroupHeaderBand25.Page = this.PorUniNeg;
            this.GroupHeaderBand25.Parent = this.PorUniNeg;
            // DataBand4 is the detail band that prints one row per ledger movement on the
            // PorUniNeg page.
            this.DataBand4.Page = this.PorUniNeg;
            this.DataBand4.Parent = this.PorUniNeg;
            this.Text264.Page = this.PorUniNeg;
            this.Text264.Parent = this.DataBand4;
            // Text265, Text270 and Text271 are the only detail cells on this page with an
            // Interaction object. They are the cells that respond to clicks in the viewer, for
            // example to drill down or to sort. If one is moved to another band, its Interaction
            // must move with it.
            this.Text265.Interaction = this.Text265_Interaction;
            this.Text265.Page = this.PorUniNeg;
            this.Text265.Parent = this.DataBand4;
            this.Text266.Page = this.PorUniNeg;
            this.Text266.Parent = this.DataBand4;
            this.Text267.Page = this.PorUniNeg;
            this.Text267.Parent = this.DataBand4;
            this.Text268.Page = this.PorUniNeg;
            this.Text268.Parent = this.DataBand4;
            this.Text269.Page = this.PorUniNeg;
            this.Text269.Parent = this.DataBand4;
            this.Text270.Interaction = this.Text270_Interaction;
            this.Text270.Page = this.PorUniNeg;
            this.Text270.Parent = this.DataBand4;
            this.Text271.Interaction = this.Text271_Interaction;
            this.Text271.Page = this.PorUniNeg;
            this.Text271.Parent = this.DataBand4;
            this.Text272.Page = this.PorUniNeg;
            this.Text272.Parent = this.DataBand4;
            this.Text273.Page = this.PorUniNeg;
            this.Text273.Parent = this.DataBand4;
            this.Text274.Page = this.PorUniNeg;
            this.Text274.Parent = this.DataBand4;
            this.Text275.Page = this.PorUniNeg;
            this.Text275.Parent = this.DataBand4;
            this.Text276.Page = this.PorUniNeg;
            this.Text276.Parent = this.DataBand4;
            // GroupFooterBand21 and GroupFooterBand22 have no child text boxes. They still take
            // part in group closing, so removing them changes how the group headers pair with
            // their footers.
            this.GroupFooterBand21.Page = this.PorUniNeg;
            this.GroupFooterBand21.Parent = this.PorUniNeg;
            this.GroupFooterBand22.Page = this.PorUniNeg;
            this.GroupFooterBand22.Parent = this.PorUniNeg;
            this.GroupFooterBand23.Page = this.PorUniNeg;
            this.GroupFooterBand23.Parent = this.PorUniNeg;
            this.Text277.Page = this.PorUniNeg;
            this.Text277.Parent = this.GroupFooterBand23;
            this.Text278.Page = this.PorUniNeg;
            this.Text278.Parent = this.GroupFooterBand23;
            this.Text279.Page = this.PorUniNeg;
            this.Text279.Parent = this.GroupFooterBand23;
            this.Text280.Page = this.PorUniNeg;
            this.Text280.Parent = this.GroupFooterBand23;
            this.GroupFooterBand24.Page = this.PorUniNeg;
            this.GroupFooterBand24.Parent = this.PorUniNeg;
            this.Text281.Page = this.PorUniNeg;
            this.Text281.Parent = this.GroupFooterBand24;
            this.Text282.Page = this.PorUniNeg;
            this.Text282.Parent = this.GroupFooterBand24;
            this.Text283.Page = this.PorUniNeg;
            this.Text283.Parent = this.GroupFooterBand24;
            this.Text284.Page = this.PorUniNeg;
            this.Text284.Parent = this.GroupFooterBand24;
            this.GroupFooterBand25.Page = this.PorUniNeg;
            this.GroupFooterBand25.Parent = this.PorUniNeg;
            this.Text291.Page = this.PorUniNeg;
            this.Text291.Parent = this.GroupFooterBand25;
            this.Text292.Page = this.PorUniNeg;
            this.Text292.Parent = this.GroupFooterBand25;
            this.Text293.Page = this.PorUniNeg;
            this.Text293.Parent = this.GroupFooterBand25;
            this.Text294.Page = this.PorUniNeg;
            this.Text294.Parent = this.GroupFooterBand25;
            // ReportSummaryBand6 prints once, after all of DataBand4's rows, and holds the page's
            // grand totals.
            this.ReportSummaryBand6.Page = this.PorUniNeg;
            this.ReportSummaryBand6.Parent = this.PorUniNeg;
            this.Text285.Page = this.PorUniNeg;
            this.Text285.Parent = this.ReportSummaryBand6;
            this.Text286.Page = this.PorUniNeg;
            this.Text286.Parent = this.ReportSummaryBand6;
            this.Text287.Page = this.PorUniNeg;
            this.Text287.Parent = this.ReportSummaryBand6;
            this.Text288.Page = this.PorUniNeg;
            this.Text288.Parent = this.ReportSummaryBand6;
            #endregion

            #region StiReport Event Handlers
            // Each grouping band and detail band gets three handlers: BeginRender, EndRender and
            // Rendering. All six layouts are wired here, not only PorUniNeg. A handler named here
            // must exist with the EventHandler signature, or the partial class will not compile.
            this.GroupHeaderBand20.BeginRender += new System.EventHandler(this.GroupHeaderBand20__BeginRender);
            this.GroupHeaderBand18.BeginRender += new System.EventHandler(this.GroupHeaderBand18__BeginRender);
            this.GroupHeaderBand17.BeginRender += new System.EventHandler(this.GroupHeaderBand17__BeginRender);
            this.DataBand5.BeginRender += new System.EventHandler(this.DataBand5__BeginRender);
            this.GroupHeaderBand10.BeginRender += new System.EventHandler(this.GroupHeaderBand10__BeginRender);
            this.GroupHeaderBand9.BeginRender += new System.EventHandler(this.GroupHeaderBand9__BeginRender);
            this.DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
            this.GroupHeaderBand14.BeginRender += new System.EventHandler(this.GroupHeaderBand14__BeginRender);
            this.GroupHeaderBand13.BeginRender += new System.EventHandler(this.GroupHeaderBand13__BeginRender);
            this.GroupHeaderBand21.BeginRender += new System.EventHandler(this.GroupHeaderBand21__BeginRender);
            this.DataBand3.BeginRender += new System.EventHandler(this.DataBand3__BeginRender);
            this.GroupHeaderBand4.BeginRender += new System.EventHandler(this.GroupHeaderBand4__BeginRender);
            this.GroupHeaderBand3.BeginRender += new System.EventHandler(this.GroupHeaderBand3__BeginRender);
            this.DataBand2.BeginRender += new System.EventHandler(this.DataBand2__BeginRender);
            this.GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
            this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            // Datasp_conAnalisisCtaCte is the detail band of the PorRut page. It is named after
            // the stored procedure it iterates, not numbered like the other detail bands.
            this.Datasp_conAnalisisCtaCte.BeginRender += new System.EventHandler(this.Datasp_conAnalisisCtaCte__BeginRender);
            this.GroupHeaderBand23.BeginRender += new System.EventHandler(this.GroupHeaderBand23__BeginRender);
            this.GroupHeaderBand22.BeginRender += new System.EventHandler(this.GroupHeaderBand22__BeginRender);
            this.GroupHeaderBand26.BeginRender += new System.EventHandler(this.GroupHeaderBand26__BeginRender);
            this.DataBand4.BeginRender += new System.EventHandler(this.DataBand4__BeginRender);
            // EndRender handlers run after a band's instance has been produced. Any state they
            // reset or accumulate has to match what the same band's BeginRender handler set up.
            this.GroupHeaderBand20.EndRender += new System.EventHandler(this.GroupHeaderBand20__EndRender);
            this.GroupHeaderBand18.EndRender += new System.EventHandler(this.GroupHeaderBand18__EndRender);
            this.GroupHeaderBand17.EndRender += new System.EventHandler(this.GroupHeaderBand17__EndRender);
            this.DataBand5.EndRender += new System.EventHandler(this.DataBand5__EndRender);
            this.GroupHeaderBand10.EndRender += new System.EventHandler(this.GroupHeaderBand10__EndRender);
            this.GroupHeaderBand9.EndRender += new System.EventHandler(this.GroupHeaderBand9__EndRender);
            this.DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
            this.GroupHeaderBand14.EndRender += new System.EventHandler(this.GroupHeaderBand14__EndRender);
            this.GroupHeaderBand13.EndRender += new System.EventHandler(this.GroupHeaderBand13__EndRender);
            this.GroupHeaderBand21.EndRender += new System.EventHandler(this.GroupHeaderBand21__EndRender);
            this.DataBand3.EndRender += new System.EventHandler(this.DataBand3__EndRender);
            this.GroupHeaderBand4.EndRender += new System.EventHandler(this.GroupHeaderBand4__EndRender);
            this.GroupHeaderBand3.EndRender += new System.EventHandler(this.GroupHeaderBand3__EndRender);
            this.DataBand2.EndRender += new System.EventHandler(this.DataBand2__EndRender);
            this.GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
            this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            this.Datasp_conAnalisisCtaCte.EndRender += new System.EventHandler(this.Datasp_conAnalisisCtaCte__EndRender);
            this.GroupHeaderBand23.EndRender += new System.EventHandler(this.GroupHeaderBand23__EndRender);
            this.GroupHeaderBand22.EndRender += new System.EventHandler(this.GroupHeaderBand22__EndRender);
            this.GroupHeaderBand26.EndRender += new System.EventHandler(this.GroupHeaderBand26__EndRender);
            this.DataBand4.EndRender += new System.EventHandler(this.DataBand4__EndRender);
            // Rendering fires once for each band instance, meaning each group change or each data
            // row. The running balance per row depends on this firing once per row, in row order.
            this.GroupHeaderBand18.Rendering += new System.EventHandler(this.GroupHeaderBand18__Rendering);
            this.GroupHeaderBand20.Rendering += new System.EventHandler(this.GroupHeaderBand20__Rendering);
            this.GroupHeaderBand17.Rendering += new System.EventHandler(this.GroupHeaderBand17__Rendering);
            this.DataBand5.Rendering += new System.EventHandler(this.DataBand5__Rendering);
            this.GroupHeaderBand10.Rendering += new System.EventHandler(this.GroupHeaderBand10__Rendering);
            this.GroupHeaderBand9.Rendering += new System.EventHandler(this.GroupHeaderBand9__Rendering);
            this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            this.GroupHeaderBand14.Rendering += new System.EventHandler(this.GroupHeaderBand14__Rendering);
            this.GroupHeaderBand13.Rendering += new System.EventHandler(this.GroupHeaderBand13__Rendering);
            this.GroupHeaderBand21.Rendering += new System.EventHandler(this.GroupHeaderBand21__Rendering);
            this.DataBand3.Rendering += new System.EventHandler(this.DataBand3__Rendering);
            this.GroupHeaderBand4.Rendering += new System.EventHandler(this.GroupHeaderBand4__Rendering);
            this.GroupHeaderBand3.Rendering += new System.EventHandler(this.GroupHeaderBand3__Rendering);
            this.DataBand2.Rendering += new System.EventHandler(this.DataBand2__Rendering);
            this.GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
            this.GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
            this.Datasp_conAnalisisCtaCte.Rendering += new System.EventHandler(this.Datasp_conAnalisisCtaCte__Rendering);
            this.GroupHeaderBand23.Rendering += new System.EventHandler(this.GroupHeaderBand23__Rendering);
            this.GroupHeaderBand22.Rendering += new System.EventHandler(this.GroupHeaderBand22__Rendering);
            this.GroupHeaderBand26.Rendering += new System.EventHandler(this.GroupHeaderBand26__Rendering);
            this.DataBand4.Rendering += new System.EventHandler(this.DataBand4__Rendering);
            // The report-level EndRender runs once, after every page has been rendered. It is the
            // last point at which summary text can be filled in.
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            #endregion StiReport Event Handlers

            #region Aggregate Functions
            // Each entry is a running sum object owned by one total cell. The engine resets and
            // accumulates only the aggregates listed here, so a total cell left out of this array
            // would print a stale or zero value.
            base.AggregateFunctions = new object[] {
                Text118_Sum,
                Text119_Sum,
                Text170_Sum,
                Text179_Sum,
                Text180_Sum1,
                Text180_Sum2,
                Text117_Sum1,
                Text117_Sum2,
                Text125_Sum,
                Text126_Sum,
                Text127_Sum1,
                Text127_Sum2,
                Text140_Sum,
                Text141_Sum,
                Text150_Sum1,
                Text150_Sum2,
                Text160_Sum,
                Text161_Sum,
                Text176_Sum1,
                Text176_Sum2,
                Text221_Sum,
                Text222_Sum,
                Text164_Sum,
                Text165_Sum,
                Text177_Sum1,
                Text177_Sum2,
                Text226_Sum,
                Text227_Sum,
                Text168_Sum,
                Text169_Sum,
                Text178_Sum1,
                Text178_Sum2,
                Text223_Sum1,
                Text223_Sum2,
                Text228_Sum1,
                Text228_Sum2,
                Text321_Sum,
                Text322_Sum,
                Text324_Sum1,
                Text324_Sum2,
                Text230_Sum,
                Text231_Sum,
                Text232_Sum1,
                Text232_Sum2,
                Text62_Sum1,
                Text62_Sum2,
                Text61_Sum,
                Text60_Sum,
                Text129_Sum,
                Text130_Sum,
                Text131_Sum1,
                Text131_Sum2,
                Text67_Sum,
                Text68_Sum,
                Text69_Sum1,
                Text69_Sum2,
                Text53_Sum,
                Text54_Sum,
                Text31_Sum,
                Text32_Sum,
                Text33_Sum1,
                Text33_Sum2,
                Text278_Sum,
                Text279_Sum,
                Text282_Sum,
                Text283_Sum,
                Text55_Sum1,
                Text55_Sum2,
                Text71_Sum,
                Text72_Sum,
                Text74_Sum1,
                Text74_Sum2,
                Text280_Sum1,
                Text280_Sum2,
                Text284_Sum1,
                Text284_Sum2,
                Text292_Sum,
                Text293_Sum,
                Text294_Sum1,
                Text294_Sum2,
                Text286_Sum,
                Text287_Sum,
                Text288_Sum1,
                Text288_Sum2};
            #endregion Aggregate Functions

            #region Page_Por_Cuenta_Vertical_Resumida
            // Clear() comes before AddRange so the collection is rebuilt from a known empty state.
            // Running this method again cannot duplicate components.
            this.PageHeaderBand5.Components.Clear();
            this.PageHeaderBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text39,
                                                                                                         this.Text40,
                                                                                                         this.Text42,
                                                                                                         this.Text43,
                                                                                                         this.Text57,
                                                                                                         this.Text58,
                                                                                                         this.Text59,
                                                                                                         this.Text63});

            this.PageFooterBand5.Components.Clear();
            this.PageFooterBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text84,
                                                                                                         this.Text85,
                                                                                                         this.Text86});

            // GroupHeaderBand17 is the outermost group on this page. The group headers are listed
            // outer to inner (17, 18, 19, 20).
            this.GroupHeaderBand17.Components.Clear();
            this.GroupHeaderBand17.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text87,
                                                                                                           this.Text88,
                                                                                                           this.Text89});

            this.HeaderBand7.Components.Clear();
            this.HeaderBand7.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                    this.Text90,
                                                                                                    this.Text91,
                                                                                                    this.Text93,
                                                                                                    this.Text94,
                                                                                                    this.Text95,
                                                                                                    this.Text92,
                                                                                                    this.Text124,
                                                                                                    this.Text138,
                                                                                                    this.Text156});

            // The footers on each page are listed in reverse order of their headers, innermost
            // first. GroupFooterBand20 closes GroupHeaderBand20 and GroupFooterBand17 closes
            // GroupHeaderBand17. Reordering them breaks the pairing, and subtotals then print at
            // the wrong group breaks.
            this.GroupFooterBand20.Components.Clear();
            this.GroupFooterBand20.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text118,
                                                                                                           this.Text117,
                                                                                                           this.Text119,
                                                                                                           this.Text121,
                                                                                                           this.Text123,
                                                                                                           this.Text139,
                                                                                                           this.Text152,
                                                                                                           this.Text162,
                                                                                                           this.Text120,
                                                                                                           this.Text122});

            this.GroupFooterBand18.Components.Clear();
            this.GroupFooterBand18.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text166,
                                                                                                           this.Text170,
                                                                                                           this.Text179,
                                                                                                           this.Text180});

            this.GroupFooterBand17.Components.Clear();
            this.GroupFooterBand17.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text125,
                                                                                                           this.Text126,
                                                                                                           this.Text128,
                                                                                                           this.Text127});

            this.ReportSummaryBand5.Components.Clear();
            this.ReportSummaryBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                             this.Text140,
                                                                                                             this.Text141,
                                                                                                             this.Text151,
                                                                                                             this.Text150});

            // The order within a page's Components list is the order in which the engine pairs and
            // renders bands. The sequence is page header and footer, then group headers outer to
            // inner, then the column header, then the detail band, then the footers inner to
            // outer, then the summary.
            this.Por_Cuenta_Vertical_Resumida.Components.Clear();
            this.Por_Cuenta_Vertical_Resumida.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                                     this.PageHeaderBand5,
                                                                                                                     this.PageFooterBand5,
                                                                                                                     this.GroupHeaderBand17,
                                                                                                                     this.GroupHeaderBand18,
                                                                                                                     this.GroupHeaderBand19,
                                                                                                                     this.GroupHeaderBand20,
                                                                                                                     this.HeaderBand7,
                                                                                                                     this.DataBand5,
                                                                                                                     this.GroupFooterBand20,
                                                                                                                     this.GroupFooterBand19,
                                                                                                                     this.GroupFooterBand18,
                                                                                                                     this.GroupFooterBand17,
                                                                                                                     this.ReportSummaryBand5});
            #endregion

            #region Page_PorRutVertical
            // The PorRutVertical page follows the same band layout as the other pages. Its outer
            // groups are GroupHeaderBand9 and 10.
            this.PageHeaderBand3.Components.Clear();
            this.PageHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text3,
                                                                                                         this.Text81,
                                                                                                         this.Text82,
                                                                                                         this.Text96,
                                                                                                         this.Text97,
                                                                                                         this.Text98,
                                                                                                         this.Text73,
                                                                                                         this.Text80});

            this.PageFooterBand3.Components.Clear();
            this.PageFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text99,
                                                                                                         this.Text100,
                                                                                                         this.Text101});

            this.GroupHeaderBand9.Components.Clear();
            this.GroupHeaderBand9.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text105,
                                                                                                           this.Text106,
                                                                                                           this.Text107});

            this.GroupHeaderBand10.Components.Clear();
            this.GroupHeaderBand10.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                            this.Text109,
                                                                                                            this.Text111,
                                                                                                            this.Text112});

            this.HeaderBand4.Components.Clear();
            this.HeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                    this.Text113,
                                                                                                    this.Text114,
                                                                                                    this.Text133,
                                                                                                    this.Text134,
                                                                                                    this.Text135,
                                                                                                    this.Text136,
                                                                                                    this.Text137,
                                                                                                    this.Text142,
                                                                                                    this.Text143,
                                                                                                    this.Text157,
                                                                                                    this.Text158,
                                                                                                    this.Text172});

            this.DataBand1.Components.Clear();
            this.DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                   this.Text144,
                                                                                                   this.Text145,
                                                                                                   this.Text146,
                                                                                                   this.Text147,
                                                                                                   this.Text153,
                                                                                                   this.Text148,
                                                                                                   this.Text149,
                                                                                                   this.Text171,
                                                                                                   this.Text173,
                                                                                                   this.Text174,
                                                                                                   this.Text175});

            this.GroupFooterBand11.Components.Clear();
            this.GroupFooterBand11.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text160,
                                                                                                           this.Text161,
                                                                                                           this.Text176,
                                                                                                           this.Text159});

            this.GroupFooterBand12.Components.Clear();
            this.GroupFooterBand12.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text163,
                                                                                                           this.Text164,
                                                                                                           this.Text165,
                                                                                                           this.Text177});

            this.ReportSummaryBand3.Components.Clear();
            this.ReportSummaryBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                             this.Text167,
                                                                                                             this.Text168,
                                                                                                             this.Text169,
                                                                                                             this.Text178});

            // On this page, the column header HeaderBand4 comes before GroupHeaderBand11 and 12.
            // Those two groups therefore nest inside the column header, so the header prints once
            // per outer group rather than once per inner group.
            this.PorRutVertical.Components.Clear();
            this.PorRutVertical.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.PageHeaderBand3,
                                                                                                         this.PageFooterBand3,
                                                                                                         this.GroupHeaderBand9,
                                                                                                         this.GroupHeaderBand10,
                                                                                                         this.HeaderBand4,
                                                                                                         this.GroupHeaderBand11,
                                                                                                         this.GroupHeaderBand12,
                                                                                                         this.DataBand1,
                                                                                                         this.GroupFooterBand9,
                                                                                                         this.GroupFooterBand10,
                                                                                                         this.GroupFooterBand11,
                                                                                                         this.GroupFooterBand12,
                                                                                                         this.ReportSummaryBand3});
            #endregion

            #region Page_PorUniNegVertical
            this.PageHeaderBand4.Components.Clear();
            this.PageHeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text181,
                                                                                                         this.Text182,
                                                                                                         this.Text183,
                                                                                                         this.Text184,
                                                                                                         this.Text185,
                                                                                                         this.Text186,
                                                                                                         this.Text187,
                                                                                                         this.Text188});

            this.PageFooterBand4.Components.Clear();
            this.PageFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text189,
                                                                                                         this.Text190,
                                                                                                         this.Text191});

            // GroupHeaderBand21 is the outermost group of the PorUniNegVertical page.
            this.GroupHeaderBand21.Components.Clear();
            this.GroupHeaderBand21.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text318,
                                                                                                           this.Text319});

            this.GroupHeaderBand13.Components.Clear();
            this.GroupHeaderBand13.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text192,
                                                                                                           this.Text193,
                                                                                                           this.Text194});

            this.GroupHeaderBand14.Components.Clear();
            this.GroupHeaderBand14.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                            this.Text195,
                                                                                                            this.Text196,
                                                                                                            this.Text197});

            this.HeaderBand2.Components.Clear();
            this.HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                    this.Text198,
                                                                                                    this.Text199,
                                                                                                    this.Text200,
                                                                                                    this.Text201,
                                                                                                    this.Text202,
                                                                                                    this.Text203,
                                                                                                    this.Text204,
                                                                                                    this.Text205,
                                                                                                    this.Text206,
                                                                                                    this.Text207,
                                                                                                    this.Text208,
                                                                                                    this.Text209,
                                                                                                    this.Text325});

            this.DataBand3.Components.Clear();
            this.DataBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                   this.Text210,
                                                                                                   this.Text211,
                                                                                                   this.Text212,
                                                                                                   this.Text213,
                                                                                                   this.Text214,
                                                                                                   this.Text215,
                                                                                                   this.Text216,
                                                                                                   this.Text217,
                                                                                                   this.Text218,
                                                                                                   this.Text219,
                                                                                                   this.Text220,
                                                                                                   this.Text233});

            this.GroupFooterBand15.Components.Clear();
            this.GroupFooterBand15.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text224,
                                                                                                           this.Text221,
                                                                                                           this.Text222,
                                                                                                           this.Text223});

            this.GroupFooterBand16.Components.Clear();
            this.GroupFooterBand16.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text225,
                                                                                                           this.Text226,
                                                                                                           this.Text227,
                                                                                                           this.Text228});

            // GroupFooterBand26 closes GroupHeaderBand21, so it comes after GroupFooterBand13 to
            // 16 in the page list. Its Text321 to Text324 sums are the totals for that outermost
            // group.
            this.GroupFooterBand26.Components.Clear();
            this.GroupFooterBand26.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text320,
                                                                                                           this.Text321,
                                                                                                           this.Text322,
                                                                                                           this.Text324});

            this.ReportSummaryBand4.Components.Clear();
            this.ReportSummaryBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                             this.Text229,
                                                                                                             this.Text230,
                                                                                                             this.Text231,
                                                                                                             this.Text232});

            // This page has one more grouping level than the two pages above it: five group
            // headers and five group footers.
            this.PorUniNegVertical.Components.Clear();
            this.PorUniNegVertical.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.PageHeaderBand4,
                                                                                                           this.PageFooterBand4,
                                                                                                           this.GroupHeaderBand21,
                                                                                                           this.GroupHeaderBand13,
                                                                                                           this.GroupHeaderBand14,
                                                                                                           this.HeaderBand2,
                                                                                                           this.GroupHeaderBand15,
                                                                                                           this.GroupHeaderBand16,
                                                                                                           this.DataBand3,
                                                                                                           this.GroupFooterBand13,
                                                                                                           this.GroupFooterBand14,
                                                                                                           this.GroupFooterBand15,
                                                                                                           this.GroupFooterBand16,
                                                                                                           this.GroupFooterBand26,
                                                                                                           this.ReportSummaryBand4});
            #endregion

            #region Page_Por_Cuenta_Resumida
            this.PageHeaderBand2.Components.Clear();
            this.PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text2,
                                                                                                         this.Text5,
                                                                                                         this.Text6,
                                                                                                         this.Text7,
                                                                                                         this.Text29,
                                                                                                         this.Text35,
                                                                                                         this.Text36,
                                                                                                         this.Text38});

            this.PageFooterBand2.Components.Clear();
            this.PageFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text65,
                                                                                                         this.Text155,
                                                                                                         this.Text154});

            this.GroupHeaderBand3.Components.Clear();
            this.GroupHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text102,
                                                                                                           this.Text103,
                                                                                                           this.Text104});

            this.HeaderBand3.Components.Clear();
            this.HeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                    this.Text108,
                                                                                                    this.Text110,
                                                                                                    this.Text115,
                                                                                                    this.Text116,
                                                                                                    this.Text50,
                                                                                                    this.Text51});

            this.GroupFooterBand4.Components.Clear();
            this.GroupFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text62,
                                                                                                         this.Text61,
                                                                                                         this.Text60,
                                                                                                         this.Text79,
                                                                                                         this.Text83,
                                                                                                         this.Text75,
                                                                                                         this.Text76});

            this.GroupFooterBand3.Components.Clear();
            this.GroupFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text132,
                                                                                                         this.Text129,
                                                                                                         this.Text130,
                                                                                                         this.Text131,
                                                                                                         this.Text44});

            this.ReportSummaryBand1.Components.Clear();
            this.ReportSummaryBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text66,
                                                                                                           this.Text67,
                                                                                                           this.Text68,
                                                                                                           this.Text69,
                                                                                                           this.Text45});

            // On the Por_Cuenta_Resumida page, the footers run 8, 7, 4, 3. They mirror the headers
            // 3, 4, 7, 8.
            this.Por_Cuenta_Resumida.Components.Clear();
            this.Por_Cuenta_Resumida.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                             this.PageHeaderBand2,
                                                                                                             this.PageFooterBand2,
                                                                                                             this.GroupHeaderBand3,
                                                                                                             this.GroupHeaderBand4,
                                                                                                             this.GroupHeaderBand7,
                                                                                                             this.GroupHeaderBand8,
                                                                                                             this.HeaderBand3,
                                                                                                             this.DataBand2,
                                                                                                             this.GroupFooterBand8,
                                                                                                             this.GroupFooterBand7,
                                                                                                             this.GroupFooterBand4,
                                                                                                             this.GroupFooterBand3,
                                                                                                             this.ReportSummaryBand1});
            #endregion

            #region Page_PorRut
            this.PageHeaderBand1.Components.Clear();
            this.PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text1,
                                                                                                         this.Text4,
                                                                                                         this.Text19,
                                                                                                         this.Text22,
                                                                                                         this.Text23,
                                                                                                         this.Text27,
                                                                                                         this.Text41,
                                                                                                         this.Text37});

            this.PageFooterBand1.Components.Clear();
            this.PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text64,
                                                                                                         this.Text77,
                                                                                                         this.Text78});

            this.GroupHeaderBand1.Components.Clear();
            this.GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text30,
                                                                                                           this.Text26,
                                                                                                           this.Text28});

            this.GroupHeaderBand2.Components.Clear();
            this.GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text24,
                                                                                                           this.Text25,
                                                                                                           this.Text52});

            this.HeaderBand1.Components.Clear();
            this.HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                    this.Text11,
                                                                                                    this.Text10,
                                                                                                    this.Text12,
                                                                                                    this.Text13,
                                                                                                    this.Text9,
                                                                                                    this.Text14,
                                                                                                    this.Text15,
                                                                                                    this.Text8,
                                                                                                    this.Text17,
                                                                                                    this.Text18,
                                                                                                    this.Text20,
                                                                                                    this.Text46,
                                                                                                    this.Text47});

            // The first nine components use the bound column names. They appear to show fecha,
            // numero, TipoComprobante, glosa_linea, debe, haber, NombreDocto, num_docto and
            // vencimiento. Text16, Text21, Text48 and Text49 are computed cells in the same row.
            this.Datasp_conAnalisisCtaCte.Components.Clear();
            this.Datasp_conAnalisisCtaCte.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                                   this.Datasp_conAnalisisCtaCte_fecha,
                                                                                                                   this.Datasp_conAnalisisCtaCte_numero,
                                                                                                                   this.Datasp_conAnalisisCtaCte_TipoComprobante,
                                                                                                                   this.Datasp_conAnalisisCtaCte_glosa_linea,
                                                                                                                   this.Datasp_conAnalisisCtaCte_debe,
                                                                                                                   this.Datasp_conAnalisisCtaCte_haber,
                                                                                                                   this.Datasp_conAnalisisCtaCte_NombreDocto,
                                                                                                                   this.Datasp_conAnalisisCtaCte_num_docto,
                                                                                                                   this.Datasp_conAnalisisCtaCte_vencimiento,
                                                                                                                   this.Text16,
                                                                                                                   this.Text21,
                                                                                                                   this.Text48,
                                                                                                                   this.Text49});

            this.GroupFooterBand2.Components.Clear();
            this.GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text56,
                                                                                                         this.Text53,
                                                                                                         this.Text54,
                                                                                                         this.Text55});

            this.GroupFooterBand1.Components.Clear();
            this.GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text34,
                                                                                                         this.Text31,
                                                                                                         this.Text32,
                                                                                                         this.Text33});

            this.ReportSummaryBand2.Components.Clear();
            this.ReportSummaryBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text70,
                                                                                                           this.Text71,
                                                                                                           this.Text72,
                                                                                                           this.Text74});

            // The PorRut page pairs GroupHeaderBand1, 2, 5 and 6 with GroupFooterBand1, 2, 5 and 6
            // in mirrored order.
            this.PorRut.Components.Clear();
            this.PorRut.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                               this.PageHeaderBand1,
                                                                                               this.PageFooterBand1,
                                                                                               this.GroupHeaderBand1,
                                                                                               this.GroupHeaderBand2,
                                                                                               this.HeaderBand1,
                                                                                               this.GroupHeaderBand5,
                                                                                               this.GroupHeaderBand6,
                                                                                               this.Datasp_conAnalisisCtaCte,
                                                                                               this.GroupFooterBand6,
                                                                                               this.GroupFooterBand5,
                                                                                               this.GroupFooterBand2,
                                                                                               this.GroupFooterBand1,
                                                                                               this.ReportSummaryBand2});
            #endregion

            #region Page_PorUniNeg
            this.PageHeaderBand6.Components.Clear();
            this.PageHeaderBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text234,
                                                                                                         this.Text235,
                                                                                                         this.Text236,
                                                                                                         this.Text237,
                                                                                                         this.Text238,
                                                                                                         this.Text239,
                                                                                                         this.Text240,
                                                                                                         this.Text241});

            this.PageFooterBand6.Components.Clear();
            this.PageFooterBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                         this.Text242,
                                                                                                         this.Text243,
                                                                                                         this.Text244});

            this.GroupHeaderBand26.Components.Clear();
            this.GroupHeaderBand26.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text289,
                                                                                                           this.Text290});

            this.GroupHeaderBand22.Components.Clear();
            this.GroupHeaderBand22.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text245,
                                                                                                           this.Text246,
                                                                                                           this.Text247});

            this.GroupHeaderBand23.Components.Clear();
            this.GroupHeaderBand23.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text248,
                                                                                                           this.Text249,
                                                                                                           this.Text250});

            this.HeaderBand5.Components.Clear();
            this.HeaderBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                    this.Text251,
                                                                                                    this.Text252,
                                                                                                    this.Text253,
                                                                                                    this.Text254,
                                                                                                    this.Text255,
                                                                                                    this.Text256,
                                                                                                    this.Text257,
                                                                                                    this.Text258,
                                                                                                    this.Text259,
                                                                                                    this.Text260,
                                                                                                    this.Text261,
                                                                                                    this.Text262,
                                                                                                    this.Text263});

            this.DataBand4.Components.Clear();
            this.DataBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                   this.Text264,
                                                                                                   this.Text265,
                                                                                                   this.Text266,
                                                                                                   this.Text267,
                                                                                                   this.Text268,
                                                                                                   this.Text269,
                                                                                                   this.Text270,
                                                                                                   this.Text271,
                                                                                                   this.Text272,
                                                                                                   this.Text273,
                                                                                                   this.Text274,
                                                                                                   this.Text275,
                                                                                                   this.Text276});

            this.GroupFooterBand23.Components.Clear();
            this.GroupFooterBand23.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text277,
                                                                                                           this.Text278,
                                                                                                           this.Text279,
                                                                                                           this.Text280});

            this.GroupFooterBand24.Components.Clear();
            this.GroupFooterBand24.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text281,
                                                                                                           this.Text282,
                                                                                                           this.Text283,
                                                                                                           this.Text284});

            this.GroupFooterBand25.Components.Clear();
            this.GroupFooterBand25.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                           this.Text291,
                                                                                                           this.Text292,
                                                                                                           this.Text293,
                                                                                                           this.Text294});

            this.ReportSummaryBand6.Components.Clear();
            this.ReportSummaryBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                             this.Text285,
                                                                                                             this.Text286,
                                                                                                             this.Text287,
                                                                                                             this.Text288});

            // GroupHeaderBand26 is listed first, so it is the outermost group on this page.
            // GroupFooterBand25 is the last footer, so it closes that group.
            this.PorUniNeg.Components.Clear();
            this.PorUniNeg.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                                                                                                  this.PageHeaderBand6,
                                                                                                  this.PageFooterBand6,
                                                                                                  this.GroupHeaderBand26,
                                                                                                  this.GroupHeaderBand22,
                                                                                                  this.GroupHeaderBand23,
                                                                                                  this.HeaderBand5,
                                                                                                  this.GroupHeaderBand24,
                                                                                                  this.GroupHeaderBand25,
                                                                                                  this.DataBand4,
                                                                                                  this.GroupFooterBand21,
                                                                                                  this.GroupFooterBand22,
                                                                                                  this.GroupFooterBand23,
                                                                                                  this.GroupFooterBand24,
                                                                                                  this.GroupFooterBand25,
                                                                                                  this.ReportSummaryBand6});
            #endregion

            #region StiReport Initializing
            //
            // Report
            //
            this.Pages.Clear();
            // The order of this list is the order in which the pages print. Each page iterates the
            // same data source with its own grouping, so the output holds six complete analyses
            // one after another.
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                                                                               this.Por_Cuenta_Vertical_Resumida,
                                                                               this.PorRutVertical,
                                                                               this.PorUniNegVertical,
                                                                               this.Por_Cuenta_Resumida,
                                                                               this.PorRut,
                                                                               this.PorUniNeg});
            // Column types must match what the stored procedure returns. A mismatch, for example
            // an Int64 num_docto declared as Int32, causes a conversion failure at load time
            // rather than at compile time.
            this.sp_conAnalisisCtaCte.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("TipoComprobante", "TipoComprobante", "TipoComprobante", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("NombreCuenta", "NombreCuenta", "NombreCuenta", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("clasificacion", "clasificacion", "clasificacion", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("fecha", "fecha", "fecha", Type.GetType("System.DateTime")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("debe", "debe", "debe", Type.GetType("System.Decimal")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("haber", "haber", "haber", Type.GetType("System.Decimal")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("ctacte", "ctacte", "ctacte", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("digcte", "digcte", "digcte", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nomcte", "nomcte", "nomcte", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_docto", "tipo_docto", "tipo_docto", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("NombreDocto", "NombreDocto", "NombreDocto", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("num_docto", "num_docto", "num_docto", Type.GetType("System.Int64")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("vencimiento", "vencimiento", "vencimiento", Type.GetType("System.DateTime")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("uni_negocio", "uni_negocio", "uni_negocio", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("UnidadNegocio", "UnidadNegocio", "UnidadNegocio", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("saldo_docto", "saldo_docto", "saldo_docto", Type.GetType("System.Decimal")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("Tipo", "Tipo", "Tipo", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("alias_doc", "alias_doc", "alias_doc", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("sistema", "sistema", "sistema", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("tooltipdoc", "tooltipdoc", "tooltipdoc", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", Type.GetType("System.String"))});
            // Parameter names must match the stored procedure's parameter names exactly, including
            // the @ sign.
            this.sp_conAnalisisCtaCte.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                new Stimulsoft.Report.Dictionary.StiDataParameter("@fecini", (int)System.Data.SqlDbType.Date, 0),
                new Stimulsoft.Report.Dictionary.StiDataParameter("@fecfin", (int)System.Data.SqlDbType.Date, 0),
                new Stimulsoft.Report.Dictionary.StiDataParameter("@ctacteini", (int)System.Data.SqlDbType.VarChar, 10),
                new Stimulsoft.Report.Dictionary.StiDataParameter("@ctactefin", (int)System.Data.SqlDbType.VarChar, 10),
                new Stimulsoft.Report.Dictionary.StiDataParameter("@ctaini", (int)System.Data.SqlDbType.VarChar, 10),
                new Stimulsoft.Report.Dictionary.StiDataParameter("@ctafin", (int)System.Data.SqlDbType.VarChar, 10),
                new Stimulsoft.Report.Dictionary.StiDataParameter("@betaCtaCte", (int)System.Data.SqlDbType.VarChar, 5)});
            // A data source has to be in DataSources before its Type is set and its connection is
            // opened. Otherwise bands bound to it find no rows.
            this.DataSources.Add(this.sp_conAnalisisCtaCte);
            // StoredProcedure makes the engine execute the source's command as a procedure call
            // with the parameters above, not as ad-hoc SQL text.
            this.sp_conAnalisisCtaCte.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // sp_Registro_Sel returns the company's own header data. It has no parameters declared
            // here.
            this.sp_Registro_Sel.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("idcomuna", "idcomuna", "idcomuna", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("empresa", "empresa", "empresa", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("rutemp", "rutemp", "rutemp", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("digemp", "digemp", "digemp", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("diremp", "diremp", "diremp", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("regemp", "regemp", "regemp", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("ciudad", "ciudad", "ciudad", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("fonemp1", "fonemp1", "fonemp1", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("faxemp1", "faxemp1", "faxemp1", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("emaemp", "emaemp", "emaemp", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("giremp", "giremp", "giremp", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_postal", "codigo_postal", "codigo_postal", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_actividad", "codigo_actividad", "codigo_actividad", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_rep", "nombre_rep", "nombre_rep", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("rut_rep", "rut_rep", "rut_rep", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("dv_rep", "dv_rep", "dv_rep", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("giro", "giro", "giro", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("oficina_sii", "oficina_sii", "oficina_sii", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol", "fecha_resol", "fecha_resol", Type.GetType("System.DateTime")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol", "numero_resol", "numero_resol", Type.GetType("System.Int32")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("observaciones", "observaciones", "observaciones", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", Type.GetType("System.String")),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", Type.GetType("System.String"))});
            this.DataSources.Add(this.sp_Registro_Sel);
            // Both data sources are resolved against this named connection. Renaming it requires
            // changing the name the sources refer to.
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPeldarexAlremex", "ConexiónPeldarexAlremex", "Initial Catalog=PELDAREX_111;Integrated Security=False" +
                ";Data Source=203.0.113.10,1433;Persist Security Info=False", false));
            // Connecting fires just before each source opens. The handler is where the SQL command
            // and parameter values are assigned, so each source gets a handler of its own.
            this.sp_conAnalisisCtaCte.Connecting += new System.EventHandler(this.Getsp_conAnalisisCtaCte_SqlCommand);
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            #endregion StiReport Initializing
        }
    }
}
