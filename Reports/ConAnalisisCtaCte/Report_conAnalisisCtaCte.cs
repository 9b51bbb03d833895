/*
 * Wires up the object tree of a Stimulsoft report whose pages are PorCuentaVertical,
 * PorRutVertical, PorUniNegVertical, Por_Cuenta, PorRut and PorUniNeg. Links are set from both
 * ends: components get their Page and their Parent, and containers get their Components list
 * cleared and refilled with the same children. Some data-band texts also receive Interaction
 * objects. Handlers on bands and on the report itself are subscribed to BeginRender, EndRender and
 * Rendering, and 82 aggregate objects are registered in AggregateFunctions. The method ends by
 * calling InitializeComponent10, so that call runs after every link set here exists.
 */
using System;
using System.Collections.Generic;
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using System.Windows.Forms;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Must run once per report instance. Every Components section calls Clear before AddRange,
        /// so repeating it yields the same lists. Every event line uses +=, though, so a second
        /// call would subscribe each handler again, and each handler would then run twice per
        /// event. The steps run in a fixed sequence: Page and Parent links with Interaction
        /// objects, then event handlers, then the AggregateFunctions array, then the Components
        /// lists, and finally InitializeComponent10.
        /// </summary>
        public void InitializeComponent9()
        {
            #region PorRutVertical.Parents
            // Text109, Text111 and Text112 are the three children of GroupHeaderBand10, as its
            // Components list further down confirms. Each text's Parent here must name the same
            // band whose list includes it, or the two directions of the tree disagree.
            Text109.Parent = GroupHeaderBand10;
            Text111.Page = PorRutVertical;
            Text111.Parent = GroupHeaderBand10;
            Text112.Page = PorRutVertical;
            Text112.Parent = GroupHeaderBand10;
            // HeaderBand4 hangs directly off the PorRutVertical page and carries twelve texts, the
            // same count as the header bands of PorCuentaVertical and Por_Cuenta. The other three
            // pages use thirteen. Changing a column means touching both its Parent line here and
            // the band's Components list below.
            HeaderBand4.Page = PorRutVertical;
            HeaderBand4.Parent = PorRutVertical;
            Text113.Page = PorRutVertical;
            Text113.Parent = HeaderBand4;
            Text114.Page = PorRutVertical;
            Text114.Parent = HeaderBand4;
            Text133.Page = PorRutVertical;
            Text133.Parent = HeaderBand4;
            Text134.Page = PorRutVertical;
            Text134.Parent = HeaderBand4;
            Text135.Page = PorRutVertical;
            Text135.Parent = HeaderBand4;
            Text136.Page = PorRutVertical;
            Text136.Parent = HeaderBand4;
            Text137.Page = PorRutVertical;
            Text137.Parent = HeaderBand4;
            Text142.Page = PorRutVertical;
            Text142.Parent = HeaderBand4;
            Text143.Page = PorRutVertical;
            Text143.Parent = HeaderBand4;
            Text157.Page = PorRutVertical;
            Text157.Parent = HeaderBand4;
            Text158.Page = PorRutVertical;
            Text158.Parent = HeaderBand4;
            Text172.Page = PorRutVertical;
            Text172.Parent = HeaderBand4;
            // GroupHeaderBand11 and GroupHeaderBand12 are attached to the page, but this method
            // gives them no child components. In the page's band list they sit between HeaderBand4
            // and DataBand1.
            GroupHeaderBand11.Page = PorRutVertical;
            GroupHeaderBand11.Parent = PorRutVertical;
            GroupHeaderBand12.Page = PorRutVertical;
            GroupHeaderBand12.Parent = PorRutVertical;
            // DataBand1 holds eleven texts, one fewer than HeaderBand4's twelve, so header cells
            // and row cells do not pair up one to one by count. It is one of the six data bands
            // that receive BeginRender, Rendering and EndRender handlers below.
            DataBand1.Page = PorRutVertical;
            DataBand1.Parent = PorRutVertical;
            Text144.Page = PorRutVertical;
            Text144.Parent = DataBand1;
            // Text145 is the first of three cells in DataBand1 that get an Interaction object;
            // Text173 and Text174 are the others. The three-per-band pattern also holds for
            // DataBand5, DataBand2, Datasp_conAnalisisCtaCte and DataBand4. In each of those
            // bands, the second cell in parent-link order is one of the interactive ones.
            Text145.Interaction = Text145_Interaction;
            Text145.Page = PorRutVertical;
            Text145.Parent = DataBand1;
            Text146.Page = PorRutVertical;
            Text146.Parent = DataBand1;
            Text147.Page = PorRutVertical;
            Text147.Parent = DataBand1;
            Text153.Page = PorRutVertical;
            Text153.Parent = DataBand1;
            Text148.Page = PorRutVertical;
            Text148.Parent = DataBand1;
            Text149.Page = PorRutVertical;
            Text149.Parent = DataBand1;
            Text171.Page = PorRutVertical;
            Text171.Parent = DataBand1;
            Text173.Interaction = Text173_Interaction;
            Text173.Page = PorRutVertical;
            Text173.Parent = DataBand1;
            Text174.Interaction = Text174_Interaction;
            Text174.Page = PorRutVertical;
            Text174.Parent = DataBand1;
            Text175.Page = PorRutVertical;
            Text175.Parent = DataBand1;
            // Three group footers follow the data band. GroupFooterBand9 and GroupFooterBand10
            // receive no texts in this method. GroupFooterBand11 receives four: Text160, Text161
            // and Text176 carry aggregates, and Text159 does not.
            GroupFooterBand9.Page = PorRutVertical;
            GroupFooterBand9.Parent = PorRutVertical;
            GroupFooterBand10.Page = PorRutVertical;
            GroupFooterBand10.Parent = PorRutVertical;
            GroupFooterBand11.Page = PorRutVertical;
            GroupFooterBand11.Parent = PorRutVertical;
            // Text160 and Text161 each own one aggregate (Text160_Sum, Text161_Sum), and Text176
            // owns two (Text176_Sum1, Text176_Sum2). All four objects appear in
            // AggregateFunctions. Every footer and summary band filled here has this shape: one
            // plain text plus three aggregate texts, one of which holds two aggregates.
            Text160.Page = PorRutVertical;
            Text160.Parent = GroupFooterBand11;
            Text161.Page = PorRutVertical;
            Text161.Parent = GroupFooterBand11;
            Text176.Page = PorRutVertical;
            Text176.Parent = GroupFooterBand11;
            Text159.Page = PorRutVertical;
            Text159.Parent = GroupFooterBand11;
            GroupFooterBand12.Page = PorRutVertical;
            GroupFooterBand12.Parent = PorRutVertical;
            Text163.Page = PorRutVertical;
            Text163.Parent = GroupFooterBand12;
            Text164.Page = PorRutVertical;
            Text164.Parent = GroupFooterBand12;
            Text165.Page = PorRutVertical;
            Text165.Parent = GroupFooterBand12;
            Text177.Page = PorRutVertical;
            Text177.Parent = GroupFooterBand12;
            // ReportSummaryBand3 closes PorRutVertical. Text167 is plain; Text168 and Text169
            // carry one aggregate each and Text178 carries two. The report summary therefore
            // mirrors the four-text layout of GroupFooterBand11 and GroupFooterBand12 on the same
            // page.
            ReportSummaryBand3.Page = PorRutVertical;
            ReportSummaryBand3.Parent = PorRutVertical;
            Text167.Page = PorRutVertical;
            Text167.Parent = ReportSummaryBand3;
            Text168.Page = PorRutVertical;
            Text168.Parent = ReportSummaryBand3;
            Text169.Page = PorRutVertical;
            Text169.Parent = ReportSummaryBand3;
            Text178.Page = PorRutVertical;
            Text178.Parent = ReportSummaryBand3;
            #endregion

            #region PorUniNegVertical.Parents
            // Setting Report = this ties the PorUniNegVertical page to this report object, and the
            // page's watermark comes from the PorUniNegVertical_Watermark member. Por_Cuenta,
            // PorRut and PorUniNeg begin with the same two assignments further down.
            PorUniNegVertical.Report = this;
            PorUniNegVertical.Watermark = PorUniNegVertical_Watermark;
            // PageHeaderBand6 receives eight texts, the same count as the page headers of the
            // other five pages. PageFooterBand6 below gets three, again like the others. None of
            // these page-level texts carries an aggregate or an interaction.
            PageHeaderBand6.Page = PorUniNegVertical;
            PageHeaderBand6.Parent = PorUniNegVertical;
            Text266.Page = PorUniNegVertical;
            Text266.Parent = PageHeaderBand6;
            Text267.Page = PorUniNegVertical;
            Text267.Parent = PageHeaderBand6;
            Text268.Page = PorUniNegVertical;
            Text268.Parent = PageHeaderBand6;
            Text269.Page = PorUniNegVertical;
            Text269.Parent = PageHeaderBand6;
            Text270.Page = PorUniNegVertical;
            Text270.Parent = PageHeaderBand6;
            Text271.Page = PorUniNegVertical;
            Text271.Parent = PageHeaderBand6;
            Text272.Page = PorUniNegVertical;
            Text272.Parent = PageHeaderBand6;
            Text273.Page = PorUniNegVertical;
            Text273.Parent = PageHeaderBand6;
            PageFooterBand6.Page = PorUniNegVertical;
            PageFooterBand6.Parent = PorUniNegVertical;
            Text274.Page = PorUniNegVertical;
            Text274.Parent = PageFooterBand6;
            Text275.Page = PorUniNegVertical;
            Text275.Parent = PageFooterBand6;
            Text276.Page = PorUniNegVertical;
            Text276.Parent = PageFooterBand6;
            // Text323 is the only text in this method whose Parent is a page rather than a band.
            // It also appears in PorUniNegVertical's Components list between PageFooterBand6 and
            // GroupHeaderBand26. It owns two aggregates, Text323_Sum1 and Text323_Sum2, which are
            // registered in AggregateFunctions. Moving it into a band means changing this Parent
            // line, the page list and the target band's list together.
            Text323.Page = PorUniNegVertical;
            Text323.Parent = PorUniNegVertical;
            // GroupHeaderBand26 carries only two texts, Text318 and Text319. It is placed ahead of
            // GroupHeaderBand22 in the page's band list even though its number is higher.
            // GroupFooterBand26 likewise comes last among this page's footers, so in band order it
            // encloses the other group headers and footers. PorUniNeg has the same kind of
            // two-text header, GroupHeaderBand21: it is linked first among that page's group
            // headers, with GroupFooterBand21 linked last among its footers.
            GroupHeaderBand26.Page = PorUniNegVertical;
            GroupHeaderBand26.Parent = PorUniNegVertical;
            Text318.Page = PorUniNegVertical;
            Text318.Parent = GroupHeaderBand26;
            Text319.Page = PorUniNegVertical;
            Text319.Parent = GroupHeaderBand26;
            // GroupHeaderBand22 and GroupHeaderBand23 each carry three texts. Both get
            // BeginRender, Rendering and EndRender handlers below, as does GroupHeaderBand26;
            // GroupHeaderBand24 and GroupHeaderBand25 get none of those events.
            GroupHeaderBand22.Page = PorUniNegVertical;
            GroupHeaderBand22.Parent = PorUniNegVertical;
            Text277.Page = PorUniNegVertical;
            Text277.Parent = GroupHeaderBand22;
            Text278.Page = PorUniNegVertical;
            Text278.Parent = GroupHeaderBand22;
            Text279.Page = PorUniNegVertical;
            Text279.Parent = GroupHeaderBand22;
            GroupHeaderBand23.Page = PorUniNegVertical;
            GroupHeaderBand23.Parent = PorUniNegVertical;
            Text280.Page = PorUniNegVertical;
            Text280.Parent = GroupHeaderBand23;
            Text281.Page = PorUniNegVertical;
            Text281.Parent = GroupHeaderBand23;
            Text282.Page = PorUniNegVertical;
            Text282.Parent = GroupHeaderBand23;
            // HeaderBand6 holds thirteen texts, Text283 to Text294 plus Text325, and DataBand5
            // below holds twelve. In the page's band list, HeaderBand6 sits between
            // GroupHeaderBand23 and GroupHeaderBand24, so two group headers come after it before
            // the data band. PorRutVertical places HeaderBand4 the same way.
            HeaderBand6.Page = PorUniNegVertical;
            HeaderBand6.Parent = PorUniNegVertical;
            Text283.Page = PorUniNegVertical;
            Text283.Parent = HeaderBand6;
            Text284.Page = PorUniNegVertical;
            Text284.Parent = HeaderBand6;
            Text285.Page = PorUniNegVertical;
            Text285.Parent = HeaderBand6;
            Text286.Page = PorUniNegVertical;
            Text286.Parent = HeaderBand6;
            Text287.Page = PorUniNegVertical;
            Text287.Parent = HeaderBand6;
            Text288.Page = PorUniNegVertical;
            Text288.Parent = HeaderBand6;
            Text289.Page = PorUniNegVertical;
            Text289.Parent = HeaderBand6;
            Text290.Page = PorUniNegVertical;
            Text290.Parent = HeaderBand6;
            Text291.Page = PorUniNegVertical;
            Text291.Parent = HeaderBand6;
            Text292.Page = PorUniNegVertical;
            Text292.Parent = HeaderBand6;
            Text293.Page = PorUniNegVertical;
            Text293.Parent = HeaderBand6;
            Text294.Page = PorUniNegVertical;
            Text294.Parent = HeaderBand6;
            Text325.Page = PorUniNegVertical;
            Text325.Parent = HeaderBand6;
            // GroupHeaderBand24 and GroupHeaderBand25 are linked to the page with no child texts.
            // Together with GroupFooterBand22 and GroupFooterBand23, they are the only bands of
            // this page that neither hold components nor have handlers attached in this method.
            GroupHeaderBand24.Page = PorUniNegVertical;
            GroupHeaderBand24.Parent = PorUniNegVertical;
            GroupHeaderBand25.Page = PorUniNegVertical;
            GroupHeaderBand25.Parent = PorUniNegVertical;
            // DataBand5's twelve cells are Text295 to Text305 plus Text326. Like every data band
            // linked here, it receives BeginRender, Rendering and EndRender handlers further down.
            DataBand5.Page = PorUniNegVertical;
            DataBand5.Parent = PorUniNegVertical;
            Text295.Page = PorUniNegVertical;
            Text295.Parent = DataBand5;
            // Text296 is the second of DataBand5's cells and the first of its three cells with an
            // Interaction. It matches Text145 on PorRutVertical in position. The Interaction
            // members are assigned as they are; nothing here inspects them.
            Text296.Interaction = Text296_Interaction;
            Text296.Page = PorUniNegVertical;
            Text296.Parent = DataBand5;
            Text297.Page = PorUniNegVertical;
            Text297.Parent = DataBand5;
            Text298.Page = PorUniNegVertical;
            Text298.Parent = DataBand5;
            Text299.Page = PorUniNegVertical;
            Text299.Parent = DataBand5;
            Text300.Page = PorUniNegVertical;
            Text300.Parent = DataBand5;
            Text301.Page = PorUniNegVertical;
            Text301.Parent = DataBand5;
            Text302.Page = PorUniNegVertical;
            Text302.Parent = DataBand5;
            // Text303 and Text304, the ninth and tenth cells of DataBand5, take the other two
            // interactions, the same positions as Text173 and Text174 in DataBand1. On DataBand2
            // and the PorRut data band, the matching pair sits at the seventh and eighth positions
            // instead.
            Text303.Interaction = Text303_Interaction;
            Text303.Page = PorUniNegVertical;
            Text303.Parent = DataBand5;
            Text304.Interaction = Text304_Interaction;
            Text304.Page = PorUniNegVertical;
            Text304.Parent = DataBand5;
            Text305.Page = PorUniNegVertical;
            Text305.Parent = DataBand5;
            Text326.Page = PorUniNegVertical;
            Text326.Parent = DataBand5;
            // GroupFooterBand22 and GroupFooterBand23 get Page and Parent but no texts.
            // GroupFooterBand24 gets four. Text309 comes first in its list even though it is
            // numbered after Text306 to Text308, and it is the one text of the four without an
            // aggregate.
            GroupFooterBand22.Page = PorUniNegVertical;
            GroupFooterBand22.Parent = PorUniNegVertical;
            GroupFooterBand23.Page = PorUniNegVertical;
            GroupFooterBand23.Parent = PorUniNegVertical;
            GroupFooterBand24.Page = PorUniNegVertical;
            GroupFooterBand24.Parent = PorUniNegVertical;
            Text309.Page = PorUniNegVertical;
            Text309.Parent = GroupFooterBand24;
            Text306.Page = PorUniNegVertical;
            Text306.Parent = GroupFooterBand24;
            Text307.Page = PorUniNegVertical;
            Text307.Parent = GroupFooterBand24;
            Text308.Page = PorUniNegVertical;
            Text308.Parent = GroupFooterBand24;
            // GroupFooterBand25 repeats GroupFooterBand24's layout. Text310 is plain, Text311 and
            // Text312 carry one aggregate each, and Text313 carries two.
            GroupFooterBand25.Page = PorUniNegVertical;
            GroupFooterBand25.Parent = PorUniNegVertical;
            Text310.Page = PorUniNegVertical;
            Text310.Parent = GroupFooterBand25;
            Text311.Page = PorUniNegVertical;
            Text311.Parent = GroupFooterBand25;
            Text312.Page = PorUniNegVertical;
            Text312.Parent = GroupFooterBand25;
            Text313.Page = PorUniNegVertical;
            Text313.Parent = GroupFooterBand25;
            // GroupFooterBand26, the last footer in the page's band list, has Text320 plain,
            // Text321 and Text322 with one aggregate each, and Text324 with two. With
            // GroupFooterBand24 and GroupFooterBand25, that gives this page three footers with
            // totals ahead of ReportSummaryBand6.
            GroupFooterBand26.Page = PorUniNegVertical;
            GroupFooterBand26.Parent = PorUniNegVertical;
            Text320.Page = PorUniNegVertical;
            Text320.Parent = GroupFooterBand26;
            Text321.Page = PorUniNegVertical;
            Text321.Parent = GroupFooterBand26;
            Text322.Page = PorUniNegVertical;
            Text322.Parent = GroupFooterBand26;
            Text324.Page = PorUniNegVertical;
            Text324.Parent = GroupFooterBand26;
            // ReportSummaryBand6 carries Text314 to Text317: Text315 and Text316 own single
            // aggregates and Text317 owns two. Counting the footers above and Text323,
            // PorUniNegVertical supplies 18 of the 82 entries in AggregateFunctions.
            ReportSummaryBand6.Page = PorUniNegVertical;
            ReportSummaryBand6.Parent = PorUniNegVertical;
            Text314.Page = PorUniNegVertical;
            Text314.Parent = ReportSummaryBand6;
            Text315.Page = PorUniNegVertical;
            Text315.Parent = ReportSummaryBand6;
            Text316.Page = PorUniNegVertical;
            Text316.Parent = ReportSummaryBand6;
            Text317.Page = PorUniNegVertical;
            Text317.Parent = ReportSummaryBand6;
            #endregion

            #region Por_Cuenta.Parents
            // Por_Cuenta starts with Report = this and its own watermark, as PorUniNegVertical
            // did. Its page header then gets Text2, Text5, Text6, Text7, Text29, Text35, Text36
            // and Text38, in the same order that PageHeaderBand2's Components list uses further
            // down.
            Por_Cuenta.Report = this;
            Por_Cuenta.Watermark = Por_Cuenta_Watermark;
            PageHeaderBand2.Page = Por_Cuenta;
            PageHeaderBand2.Parent = Por_Cuenta;
            Text2.Page = Por_Cuenta;
            Text2.Parent = PageHeaderBand2;
            Text5.Page = Por_Cuenta;
            Text5.Parent = PageHeaderBand2;
            Text6.Page = Por_Cuenta;
            Text6.Parent = PageHeaderBand2;
            Text7.Page = Por_Cuenta;
            Text7.Parent = PageHeaderBand2;
            Text29.Page = Por_Cuenta;
            Text29.Parent = PageHeaderBand2;
            Text35.Page = Por_Cuenta;
            Text35.Parent = PageHeaderBand2;
            Text36.Page = Por_Cuenta;
            Text36.Parent = PageHeaderBand2;
            Text38.Page = Por_Cuenta;
            Text38.Parent = PageHeaderBand2;
            PageFooterBand2.Page = Por_Cuenta;
            PageFooterBand2.Parent = Por_Cuenta;
            Text65.Page = Por_Cuenta;
            Text65.Parent = PageFooterBand2;
            Text155.Page = Por_Cuenta;
            Text155.Parent = PageFooterBand2;
            Text154.Page = Por_Cuenta;
            Text154.Parent = PageFooterBand2;
            // Four group headers sit on Por_Cuenta. GroupHeaderBand3 and GroupHeaderBand4 have
            // three texts each plus BeginRender, Rendering and EndRender handlers.
            // GroupHeaderBand7 and GroupHeaderBand8 have no texts and no handlers.
            GroupHeaderBand3.Page = Por_Cuenta;
            GroupHeaderBand3.Parent = Por_Cuenta;
            Text102.Page = Por_Cuenta;
            Text102.Parent = GroupHeaderBand3;
            Text103.Page = Por_Cuenta;
            Text103.Parent = GroupHeaderBand3;
            Text104.Page = Por_Cuenta;
            Text104.Parent = GroupHeaderBand3;
            GroupHeaderBand4.Page = Por_Cuenta;
            GroupHeaderBand4.Parent = Por_Cuenta;
            Text57.Page = Por_Cuenta;
            Text57.Parent = GroupHeaderBand4;
            Text58.Page = Por_Cuenta;
            Text58.Parent = GroupHeaderBand4;
            Text59.Page = Por_Cuenta;
            Text59.Parent = GroupHeaderBand4;
            GroupHeaderBand7.Page = Por_Cuenta;
            GroupHeaderBand7.Parent = Por_Cuenta;
            GroupHeaderBand8.Page = Por_Cuenta;
            GroupHeaderBand8.Parent = Por_Cuenta;
            // HeaderBand2 and DataBand2 each hold twelve texts. Unlike PorRutVertical and
            // PorUniNegVertical, Por_Cuenta lists HeaderBand2 after all four of its group headers,
            // so no group header stands between it and DataBand2.
            HeaderBand2.Page = Por_Cuenta;
            HeaderBand2.Parent = Por_Cuenta;
            Text84.Page = Por_Cuenta;
            Text84.Parent = HeaderBand2;
            Text85.Page = Por_Cuenta;
            Text85.Parent = HeaderBand2;
            Text86.Page = Por_Cuenta;
            Text86.Parent = HeaderBand2;
            Text87.Page = Por_Cuenta;
            Text87.Parent = HeaderBand2;
            Text88.Page = Por_Cuenta;
            Text88.Parent = HeaderBand2;
            Text89.Page = Por_Cuenta;
            Text89.Parent = HeaderBand2;
            Text90.Page = Por_Cuenta;
            Text90.Parent = HeaderBand2;
            Text91.Page = Por_Cuenta;
            Text91.Parent = HeaderBand2;
            Text92.Page = Por_Cuenta;
            Text92.Parent = HeaderBand2;
            Text93.Page = Por_Cuenta;
            Text93.Parent = HeaderBand2;
            Text94.Page = Por_Cuenta;
            Text94.Parent = HeaderBand2;
            Text95.Page = Por_Cuenta;
            Text95.Parent = HeaderBand2;
            DataBand2.Page = Por_Cuenta;
            DataBand2.Parent = Por_Cuenta;
            Text117.Page = Por_Cuenta;
            Text117.Parent = DataBand2;
            // Text118, Text123 and Text124, the second, seventh and eighth cells of DataBand2,
            // take its interactions. The PorRut data band uses the same positions for its numero,
            // NombreDocto and num_docto cells.
            Text118.Interaction = Text118_Interaction;
            Text118.Page = Por_Cuenta;
            Text118.Parent = DataBand2;
            Text119.Page = Por_Cuenta;
            Text119.Parent = DataBand2;
            Text120.Page = Por_Cuenta;
            Text120.Parent = DataBand2;
            Text121.Page = Por_Cuenta;
            Text121.Parent = DataBand2;
            Text122.Page = Por_Cuenta;
            Text122.Parent = DataBand2;
            Text123.Interaction = Text123_Interaction;
            Text123.Page = Por_Cuenta;
            Text123.Parent = DataBand2;
            Text124.Interaction = Text124_Interaction;
            Text124.Page = Por_Cuenta;
            Text124.Parent = DataBand2;
            Text125.Page = Por_Cuenta;
            Text125.Parent = DataBand2;
            Text126.Page = Por_Cuenta;
            Text126.Parent = DataBand2;
            Text127.Page = Por_Cuenta;
            Text127.Parent = DataBand2;
            Text128.Page = Por_Cuenta;
            Text128.Parent = DataBand2;
            // Footers are linked in the order GroupFooterBand8, 7, 4, 3, the reverse of the header
            // numbers 3, 4, 7, 8, and the page's band list keeps that order. GroupFooterBand8 and
            // GroupFooterBand7 get no texts. GroupFooterBand4 and GroupFooterBand3 each carry a
            // plain text and three aggregate texts.
            GroupFooterBand8.Page = Por_Cuenta;
            GroupFooterBand8.Parent = Por_Cuenta;
            GroupFooterBand7.Page = Por_Cuenta;
            GroupFooterBand7.Parent = Por_Cuenta;
            GroupFooterBand4.Page = Por_Cuenta;
            GroupFooterBand4.Parent = Por_Cuenta;
            // Text63 heads GroupFooterBand4 with no aggregate. Here the two-aggregate text,
            // Text62, comes right after it instead of last; PorCuentaVertical's GroupFooterBand15
            // does the same with Text234. Within a band's list, the position of the two-aggregate
            // text is not fixed.
            Text63.Page = Por_Cuenta;
            Text63.Parent = GroupFooterBand4;
            Text62.Page = Por_Cuenta;
            Text62.Parent = GroupFooterBand4;
            Text61.Page = Por_Cuenta;
            Text61.Parent = GroupFooterBand4;
            Text60.Page = Por_Cuenta;
            Text60.Parent = GroupFooterBand4;
            GroupFooterBand3.Page = Por_Cuenta;
            GroupFooterBand3.Parent = Por_Cuenta;
            Text132.Page = Por_Cuenta;
            Text132.Parent = GroupFooterBand3;
            Text129.Page = Por_Cuenta;
            Text129.Parent = GroupFooterBand3;
            Text130.Page = Por_Cuenta;
            Text130.Parent = GroupFooterBand3;
            Text131.Page = Por_Cuenta;
            Text131.Parent = GroupFooterBand3;
            // ReportSummaryBand1 holds Text66 plain and Text67, Text68 and Text69 with aggregates,
            // Text69 taking two. With GroupFooterBand4 and GroupFooterBand3, Por_Cuenta
            // contributes twelve entries to AggregateFunctions.
            ReportSummaryBand1.Page = Por_Cuenta;
            ReportSummaryBand1.Parent = Por_Cuenta;
            Text66.Page = Por_Cuenta;
            Text66.Parent = ReportSummaryBand1;
            Text67.Page = Por_Cuenta;
            Text67.Parent = ReportSummaryBand1;
            Text68.Page = Por_Cuenta;
            Text68.Parent = ReportSummaryBand1;
            Text69.Page = Por_Cuenta;
            Text69.Parent = ReportSummaryBand1;
            #endregion

            #region PorRut.Parents
            // PorRut opens with the same Report and Watermark assignments, then a page header of
            // eight texts and a page footer of three. Its parent links put Text41 before Text37,
            // and PageHeaderBand1's Components list keeps that same order.
            PorRut.Report = this;
            PorRut.Watermark = PorRut_Watermark;
            PageHeaderBand1.Page = PorRut;
            PageHeaderBand1.Parent = PorRut;
            Text1.Page = PorRut;
            Text1.Parent = PageHeaderBand1;
            Text4.Page = PorRut;
            Text4.Parent = PageHeaderBand1;
            Text19.Page = PorRut;
            Text19.Parent = PageHeaderBand1;
            Text22.Page = PorRut;
            Text22.Parent = PageHeaderBand1;
            Text23.Page = PorRut;
            Text23.Parent = PageHeaderBand1;
            Text27.Page = PorRut;
            Text27.Parent = PageHeaderBand1;
            Text41.Page = PorRut;
            Text41.Parent = PageHeaderBand1;
            Text37.Page = PorRut;
            Text37.Parent = PageHeaderBand1;
            PageFooterBand1.Page = PorRut;
            PageFooterBand1.Parent = PorRut;
            Text64.Page = PorRut;
            Text64.Parent = PageFooterBand1;
            Text77.Page = PorRut;
            Text77.Parent = PageFooterBand1;
            Text78.Page = PorRut;
            Text78.Parent = PageFooterBand1;
            // GroupHeaderBand1 and GroupHeaderBand2 carry three texts each. Their Components lists
            // give Text30, Text26, Text28 and Text24, Text25, Text52 in exactly the order these
            // Parent lines use. GroupHeaderBand5 and GroupHeaderBand6, linked after HeaderBand1,
            // get no texts.
            GroupHeaderBand1.Page = PorRut;
            GroupHeaderBand1.Parent = PorRut;
            Text30.Page = PorRut;
            Text30.Parent = GroupHeaderBand1;
            Text26.Page = PorRut;
            Text26.Parent = GroupHeaderBand1;
            Text28.Page = PorRut;
            Text28.Parent = GroupHeaderBand1;
            GroupHeaderBand2.Page = PorRut;
            GroupHeaderBand2.Parent = PorRut;
            Text24.Page = PorRut;
            Text24.Parent = GroupHeaderBand2;
            Text25.Page = PorRut;
            Text25.Parent = GroupHeaderBand2;
            Text52.Page = PorRut;
            Text52.Parent = GroupHeaderBand2;
            // HeaderBand1 carries thirteen texts, linked out of numeric order (Text11, Text10,
            // Text12, Text13, Text9 and so on). Its Components list below keeps this same order
            // rather than numeric order.
            HeaderBand1.Page = PorRut;
            HeaderBand1.Parent = PorRut;
            Text11.Page = PorRut;
            Text11.Parent = HeaderBand1;
            Text10.Page = PorRut;
            Text10.Parent = HeaderBand1;
            Text12.Page = PorRut;
            Text12.Parent = HeaderBand1;
            Text13.Page = PorRut;
            Text13.Parent = HeaderBand1;
            Text9.Page = PorRut;
            Text9.Parent = HeaderBand1;
            Text14.Page = PorRut;
            Text14.Parent = HeaderBand1;
            Text15.Page = PorRut;
            Text15.Parent = HeaderBand1;
            Text8.Page = PorRut;
            Text8.Parent = HeaderBand1;
            Text17.Page = PorRut;
            Text17.Parent = HeaderBand1;
            Text18.Page = PorRut;
            Text18.Parent = HeaderBand1;
            Text20.Page = PorRut;
            Text20.Parent = HeaderBand1;
            Text46.Page = PorRut;
            Text46.Parent = HeaderBand1;
            Text47.Page = PorRut;
            Text47.Parent = HeaderBand1;
            GroupHeaderBand5.Page = PorRut;
            GroupHeaderBand5.Parent = PorRut;
            GroupHeaderBand6.Page = PorRut;
            GroupHeaderBand6.Parent = PorRut;
            // Datasp_conAnalisisCtaCte differs from the numbered data bands: its first nine texts
            // carry the band's own name as a prefix, from Datasp_conAnalisisCtaCte_fecha to
            // Datasp_conAnalisisCtaCte_vencimiento. Four numbered texts follow: Text16, Text21,
            // Text48 and Text49. Each child's Parent is the band itself while its Page is PorRut,
            // the same two-level link used for every band child here.
            Datasp_conAnalisisCtaCte.Page = PorRut;
            Datasp_conAnalisisCtaCte.Parent = PorRut;
            Datasp_conAnalisisCtaCte_fecha.Page = PorRut;
            Datasp_conAnalisisCtaCte_fecha.Parent = Datasp_conAnalisisCtaCte;
            // Datasp_conAnalisisCtaCte_numero, Datasp_conAnalisisCtaCte_NombreDocto and
            // Datasp_conAnalisisCtaCte_num_docto are the band's three cells with interactions.
            // They sit at the second, seventh and eighth positions, matching DataBand2 on
            // Por_Cuenta.
            Datasp_conAnalisisCtaCte_numero.Interaction = Datasp_conAnalisisCtaCte_numero_Interaction;
            Datasp_conAnalisisCtaCte_numero.Page = PorRut;
            Datasp_conAnalisisCtaCte_numero.Parent = Datasp_conAnalisisCtaCte;
            Datasp_conAnalisisCtaCte_TipoComprobante.Page = PorRut;
            Datasp_conAnalisisCtaCte_TipoComprobante.Parent = Datasp_conAnalisisCtaCte;
            Datasp_conAnalisisCtaCte_glosa_linea.Page = PorRut;
            Datasp_conAnalisisCtaCte_glosa_linea.Parent = Datasp_conAnalisisCtaCte;
            Datasp_conAnalisisCtaCte_debe.Page = PorRut;
            Datasp_conAnalisisCtaCte_debe.Parent = Datasp_conAnalisisCtaCte;
            Datasp_conAnalisisCtaCte_haber.Page = PorRut;
            Datasp_conAnalisisCtaCte_haber.Parent = Datasp_conAnalisisCtaCte;
            Datasp_conAnalisisCtaCte_NombreDocto.Interaction = Datasp_conAnalisisCtaCte_NombreDocto_Interaction;
            Datasp_conAnalisisCtaCte_NombreDocto.Page = PorRut;
            Datasp_conAnalisisCtaCte_NombreDocto.Parent = Datasp_conAnalisisCtaCte;
            Datasp_conAnalisisCtaCte_num_docto.Interaction = Datasp_conAnalisisCtaCte_num_docto_Interaction;
            Datasp_conAnalisisCtaCte_num_docto.Page = PorRut;
            Datasp_conAnalisisCtaCte_num_docto.Parent = Datasp_conAnalisisCtaCte;
            Datasp_conAnalisisCtaCte_vencimiento.Page = PorRut;
            Datasp_conAnalisisCtaCte_vencimiento.Parent = Datasp_conAnalisisCtaCte;
            // Text16, Text21, Text48 and Text49 come after the nine prefixed texts, both in these
            // Parent lines and in the band's Components list. That makes thirteen cells, the same
            // count as HeaderBand1.
            Text16.Page = PorRut;
            Text16.Parent = Datasp_conAnalisisCtaCte;
            Text21.Page = PorRut;
            Text21.Parent = Datasp_conAnalisisCtaCte;
            Text48.Page = PorRut;
            Text48.Parent = Datasp_conAnalisisCtaCte;
            Text49.Page = PorRut;
            Text49.Parent = Datasp_conAnalisisCtaCte;
            // Footers are linked as GroupFooterBand6, 5, 2, 1, mirroring the header numbers 1, 2,
            // 5, 6, just as Por_Cuenta reverses 3, 4, 7, 8. GroupFooterBand6 and GroupFooterBand5
            // get no texts. GroupFooterBand2 gets Text56 plain, Text53 and Text54 with one
            // aggregate each, and Text55 with two.
            GroupFooterBand6.Page = PorRut;
            GroupFooterBand6.Parent = PorRut;
            GroupFooterBand5.Page = PorRut;
            GroupFooterBand5.Parent = PorRut;
            GroupFooterBand2.Page = PorRut;
            GroupFooterBand2.Parent = PorRut;
            Text56.Page = PorRut;
            Text56.Parent = GroupFooterBand2;
            Text53.Page = PorRut;
            Text53.Parent = GroupFooterBand2;
            Text54.Page = PorRut;
            Text54.Parent = GroupFooterBand2;
            Text55.Page = PorRut;
            Text55.Parent = GroupFooterBand2;
            GroupFooterBand1.Page = PorRut;
            GroupFooterBand1.Parent = PorRut;
            // GroupFooterBand1 repeats that layout: Text34 is plain, Text31 and Text32 own one
            // aggregate each, and Text33 owns Text33_Sum1 and Text33_Sum2.
            Text34.Page = PorRut;
            Text34.Parent = GroupFooterBand1;
            Text31.Page = PorRut;
            Text31.Parent = GroupFooterBand1;
            Text32.Page = PorRut;
            Text32.Parent = GroupFooterBand1;
            Text33.Page = PorRut;
            Text33.Parent = GroupFooterBand1;
            // ReportSummaryBand2 adds Text70 plain and Text71, Text72 and Text74 with aggregates,
            // Text74 taking two. Text73 is not here; it sits in PageHeaderBand3 on PorRutVertical.
            ReportSummaryBand2.Page = PorRut;
            ReportSummaryBand2.Parent = PorRut;
            Text70.Page = PorRut;
            Text70.Parent = ReportSummaryBand2;
            Text71.Page = PorRut;
            Text71.Parent = ReportSummaryBand2;
            Text72.Page = PorRut;
            Text72.Parent = ReportSummaryBand2;
            Text74.Page = PorRut;
            Text74.Parent = ReportSummaryBand2;
            #endregion

            #region PorUniNeg.Parents
            // PorUniNeg opens with Report = this and PorUniNeg_Watermark, then a page header of
            // eight texts and a page footer of three, like the other pages. The header gets
            // Text39, Text40, Text42 to Text45, Text50 and Text51. Text41 belongs to PorRut's page
            // header, and Text46 to Text49 belong to PorRut's header and data bands.
            PorUniNeg.Report = this;
            PorUniNeg.Watermark = PorUniNeg_Watermark;
            PageHeaderBand5.Page = PorUniNeg;
            PageHeaderBand5.Parent = PorUniNeg;
            Text39.Page = PorUniNeg;
            Text39.Parent = PageHeaderBand5;
            Text40.Page = PorUniNeg;
            Text40.Parent = PageHeaderBand5;
            Text42.Page = PorUniNeg;
            Text42.Parent = PageHeaderBand5;
            Text43.Page = PorUniNeg;
            Text43.Parent = PageHeaderBand5;
            Text44.Page = PorUniNeg;
            Text44.Parent = PageHeaderBand5;
            Text45.Page = PorUniNeg;
            Text45.Parent = PageHeaderBand5;
            Text50.Page = PorUniNeg;
            Text50.Parent = PageHeaderBand5;
            Text51.Page = PorUniNeg;
            Text51.Parent = PageHeaderBand5;
            PageFooterBand5.Page = PorUniNeg;
            PageFooterBand5.Parent = PorUniNeg;
            Text75.Page = PorUniNeg;
            Text75.Parent = PageFooterBand5;
            Text76.Page = PorUniNeg;
            Text76.Parent = PageFooterBand5;
            Text79.Page = PorUniNeg;
            Text79.Parent = PageFooterBand5;
            // GroupHeaderBand21 holds two texts, Text260 and Text261. It, GroupHeaderBand17 and
            // GroupHeaderBand18 get render handlers below; GroupHeaderBand19 and GroupHeaderBand20
            // get none and hold no texts.
            GroupHeaderBand21.Page = PorUniNeg;
            GroupHeaderBand21.Parent = PorUniNeg;
            Text260.Page = PorUniNeg;
            Text260.Parent = GroupHeaderBand21;
            Text261.Page = PorUniNeg;
            Text261.Parent = GroupHeaderBand21;
            GroupHeaderBand17.Page = PorUniNeg;
            GroupHeaderBand17.Parent = PorUniNeg;
            Text83.Page = PorUniNeg;
            Text83.Parent = GroupHeaderBand17;
            Text108.Page = PorUniNeg;
            Text108.Parent = GroupHeaderBand17;
            Text110.Page = PorUniNeg;
            Text110.Parent = GroupHeaderBand17;
            GroupHeaderBand18.Page = PorUniNeg;
            GroupHeaderBand18.Parent = PorUniNeg;
            Text115.Page = PorUniNeg;
            Text115.Parent = GroupHeaderBand18;
            Text116.Page = PorUniNeg;
            Text116.Parent = GroupHeaderBand18;
            Text139.Page = PorUniNeg;
            Text139.Parent = GroupHeaderBand18;
            // HeaderBand3 holds thirteen texts, and DataBand4 thirteen as well, numbered from
            // Text210 to Text238 with gaps. Several of the skipped numbers (Text214, Text215,
            // Text216 to Text218, Text220, Text221, Text225, Text227 to Text230, Text232 to
            // Text234, Text237) belong to PorCuentaVertical's HeaderBand5, DataBand3 and
            // GroupFooterBand15.
            HeaderBand3.Page = PorUniNeg;
            HeaderBand3.Parent = PorUniNeg;
            Text140.Page = PorUniNeg;
            Text140.Parent = HeaderBand3;
            Text141.Page = PorUniNeg;
            Text141.Parent = HeaderBand3;
            Text150.Page = PorUniNeg;
            Text150.Parent = HeaderBand3;
            Text151.Page = PorUniNeg;
            Text151.Parent = HeaderBand3;
            Text152.Page = PorUniNeg;
            Text152.Parent = HeaderBand3;
            Text156.Page = PorUniNeg;
            Text156.Parent = HeaderBand3;
            Text162.Page = PorUniNeg;
            Text162.Parent = HeaderBand3;
            Text166.Page = PorUniNeg;
            Text166.Parent = HeaderBand3;
            Text170.Page = PorUniNeg;
            Text170.Parent = HeaderBand3;
            Text203.Page = PorUniNeg;
            Text203.Parent = HeaderBand3;
            Text204.Page = PorUniNeg;
            Text204.Parent = HeaderBand3;
            Text205.Page = PorUniNeg;
            Text205.Parent = HeaderBand3;
            Text206.Page = PorUniNeg;
            Text206.Parent = HeaderBand3;
            GroupHeaderBand19.Page = PorUniNeg;
            GroupHeaderBand19.Parent = PorUniNeg;
            GroupHeaderBand20.Page = PorUniNeg;
            GroupHeaderBand20.Parent = PorUniNeg;
            DataBand4.Page = PorUniNeg;
            DataBand4.Parent = PorUniNeg;
            Text210.Page = PorUniNeg;
            Text210.Parent = DataBand4;
            // Text211, Text223 and Text224 take DataBand4's interactions. In parent-link order
            // they are its second, seventh and eighth cells, the same positions as on DataBand2
            // and the PorRut data band.
            Text211.Interaction = Text211_Interaction;
            Text211.Page = PorUniNeg;
            Text211.Parent = DataBand4;
            Text212.Page = PorUniNeg;
            Text212.Parent = DataBand4;
            Text213.Page = PorUniNeg;
            Text213.Parent = DataBand4;
            Text219.Page = PorUniNeg;
            Text219.Parent = DataBand4;
            Text222.Page = PorUniNeg;
            Text222.Parent = DataBand4;
            Text223.Interaction = Text223_Interaction;
            Text223.Page = PorUniNeg;
            Text223.Parent = DataBand4;
            Text224.Interaction = Text224_Interaction;
            Text224.Page = PorUniNeg;
            Text224.Parent = DataBand4;
            Text226.Page = PorUniNeg;
            Text226.Parent = DataBand4;
            Text231.Page = PorUniNeg;
            Text231.Parent = DataBand4;
            Text235.Page = PorUniNeg;
            Text235.Parent = DataBand4;
            Text236.Page = PorUniNeg;
            Text236.Parent = DataBand4;
            Text238.Page = PorUniNeg;
            Text238.Parent = DataBand4;
            // GroupFooterBand17 and GroupFooterBand18 get no texts. GroupFooterBand19,
            // GroupFooterBand20 and GroupFooterBand21 each get a plain text and three aggregate
            // texts, the last of which holds two aggregates.
            GroupFooterBand17.Page = PorUniNeg;
            GroupFooterBand17.Parent = PorUniNeg;
            GroupFooterBand18.Page = PorUniNeg;
            GroupFooterBand18.Parent = PorUniNeg;
            GroupFooterBand19.Page = PorUniNeg;
            GroupFooterBand19.Parent = PorUniNeg;
            Text239.Page = PorUniNeg;
            Text239.Parent = GroupFooterBand19;
            Text240.Page = PorUniNeg;
            Text240.Parent = GroupFooterBand19;
            Text241.Page = PorUniNeg;
            Text241.Parent = GroupFooterBand19;
            Text242.Page = PorUniNeg;
            Text242.Parent = GroupFooterBand19;
            GroupFooterBand20.Page = PorUniNeg;
            GroupFooterBand20.Parent = PorUniNeg;
            Text244.Page = PorUniNeg;
            Text244.Parent = GroupFooterBand20;
            Text246.Page = PorUniNeg;
            Text246.Parent = GroupFooterBand20;
            Text248.Page = PorUniNeg;
            Text248.Parent = GroupFooterBand20;
            Text253.Page = PorUniNeg;
            Text253.Parent = GroupFooterBand20;
            GroupFooterBand21.Page = PorUniNeg;
            GroupFooterBand21.Parent = PorUniNeg;
            Text262.Page = PorUniNeg;
            Text262.Parent = GroupFooterBand21;
            Text263.Page = PorUniNeg;
            Text263.Parent = GroupFooterBand21;
            Text264.Page = PorUniNeg;
            Text264.Parent = GroupFooterBand21;
            Text265.Page = PorUniNeg;
            Text265.Parent = GroupFooterBand21;
            // ReportSummaryBand5 ends PorUniNeg with Text254 plain and Text255, Text258 and
            // Text259 carrying aggregates. With the three footers, PorUniNeg supplies sixteen
            // entries in AggregateFunctions, two fewer than PorUniNegVertical, whose extra pair
            // belongs to Text323.
            ReportSummaryBand5.Page = PorUniNeg;
            ReportSummaryBand5.Parent = PorUniNeg;
            Text254.Page = PorUniNeg;
            Text254.Parent = ReportSummaryBand5;
            Text255.Page = PorUniNeg;
            Text255.Parent = ReportSummaryBand5;
            Text258.Page = PorUniNeg;
            Text258.Parent = ReportSummaryBand5;
            Text259.Page = PorUniNeg;
            Text259.Parent = ReportSummaryBand5;
            #endregion

            #region StiReport.Events
            // Every subscription below uses a plain System.EventHandler and +=, so handlers
            // accumulate instead of replacing one another. The same objects get both BeginRender
            // and EndRender handlers: GroupHeaderBand1 to 4, 9, 10, 13, 14, 17, 18, 21 to 23 and
            // 26, the six data bands, and the report itself.
            GroupHeaderBand14.BeginRender += new System.EventHandler(this.GroupHeaderBand14__BeginRender);
            GroupHeaderBand13.BeginRender += new System.EventHandler(this.GroupHeaderBand13__BeginRender);
            DataBand3.BeginRender += new System.EventHandler(this.DataBand3__BeginRender);
            GroupHeaderBand10.BeginRender += new System.EventHandler(this.GroupHeaderBand10__BeginRender);
            GroupHeaderBand9.BeginRender += new System.EventHandler(this.GroupHeaderBand9__BeginRender);
            DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
            // The report-level BeginRender handler is subscribed among the band subscriptions.
            // Order in this list only matters between handlers of the same event on the same
            // object, and this.BeginRender gets just this one handler here.
            this.BeginRender += new System.EventHandler(this.__BeginRender);
            GroupHeaderBand23.BeginRender += new System.EventHandler(this.GroupHeaderBand23__BeginRender);
            GroupHeaderBand22.BeginRender += new System.EventHandler(this.GroupHeaderBand22__BeginRender);
            GroupHeaderBand26.BeginRender += new System.EventHandler(this.GroupHeaderBand26__BeginRender);
            DataBand5.BeginRender += new System.EventHandler(this.DataBand5__BeginRender);
            GroupHeaderBand4.BeginRender += new System.EventHandler(this.GroupHeaderBand4__BeginRender);
            GroupHeaderBand3.BeginRender += new System.EventHandler(this.GroupHeaderBand3__BeginRender);
            DataBand2.BeginRender += new System.EventHandler(this.DataBand2__BeginRender);
            GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
            GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            Datasp_conAnalisisCtaCte.BeginRender += new System.EventHandler(this.Datasp_conAnalisisCtaCte__BeginRender);
            GroupHeaderBand18.BeginRender += new System.EventHandler(this.GroupHeaderBand18__BeginRender);
            GroupHeaderBand17.BeginRender += new System.EventHandler(this.GroupHeaderBand17__BeginRender);
            GroupHeaderBand21.BeginRender += new System.EventHandler(this.GroupHeaderBand21__BeginRender);
            DataBand4.BeginRender += new System.EventHandler(this.DataBand4__BeginRender);
            // The EndRender subscriptions cover exactly the same objects as the BeginRender ones,
            // so each object that gets a start handler also gets an end handler.
            GroupHeaderBand14.EndRender += new System.EventHandler(this.GroupHeaderBand14__EndRender);
            GroupHeaderBand13.EndRender += new System.EventHandler(this.GroupHeaderBand13__EndRender);
            DataBand3.EndRender += new System.EventHandler(this.DataBand3__EndRender);
            GroupHeaderBand10.EndRender += new System.EventHandler(this.GroupHeaderBand10__EndRender);
            GroupHeaderBand9.EndRender += new System.EventHandler(this.GroupHeaderBand9__EndRender);
            DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
            // this.EndRender receives two handlers: __EndRender here and
            // ReportWordsToEnd__EndRender at the end of the region. A multicast delegate calls its
            // subscribers in the order they were added, so __EndRender runs before
            // ReportWordsToEnd__EndRender. Moving either line changes that order.
            this.EndRender += new System.EventHandler(this.__EndRender);
            GroupHeaderBand23.EndRender += new System.EventHandler(this.GroupHeaderBand23__EndRender);
            GroupHeaderBand22.EndRender += new System.EventHandler(this.GroupHeaderBand22__EndRender);
            GroupHeaderBand26.EndRender += new System.EventHandler(this.GroupHeaderBand26__EndRender);
            DataBand5.EndRender += new System.EventHandler(this.DataBand5__EndRender);
            GroupHeaderBand4.EndRender += new System.EventHandler(this.GroupHeaderBand4__EndRender);
            GroupHeaderBand3.EndRender += new System.EventHandler(this.GroupHeaderBand3__EndRender);
            DataBand2.EndRender += new System.EventHandler(this.DataBand2__EndRender);
            GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
            GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            Datasp_conAnalisisCtaCte.EndRender += new System.EventHandler(this.Datasp_conAnalisisCtaCte__EndRender);
            GroupHeaderBand18.EndRender += new System.EventHandler(this.GroupHeaderBand18__EndRender);
            GroupHeaderBand17.EndRender += new System.EventHandler(this.GroupHeaderBand17__EndRender);
            GroupHeaderBand21.EndRender += new System.EventHandler(this.GroupHeaderBand21__EndRender);
            DataBand4.EndRender += new System.EventHandler(this.DataBand4__EndRender);
            // Rendering covers the same objects plus GroupHeaderBand15 and GroupHeaderBand16,
            // which get only a Rendering handler and no BeginRender or EndRender. Here
            // GroupHeaderBand1 is listed before GroupHeaderBand2, unlike the lists above; since
            // they are different objects, this changes nothing.
            GroupHeaderBand14.Rendering += new System.EventHandler(this.GroupHeaderBand14__Rendering);
            GroupHeaderBand15.Rendering += new System.EventHandler(this.GroupHeaderBand15__Rendering);
            GroupHeaderBand16.Rendering += new System.EventHandler(this.GroupHeaderBand16__Rendering);
            GroupHeaderBand13.Rendering += new System.EventHandler(this.GroupHeaderBand13__Rendering);
            DataBand3.Rendering += new System.EventHandler(this.DataBand3__Rendering);
            GroupHeaderBand10.Rendering += new System.EventHandler(this.GroupHeaderBand10__Rendering);
            GroupHeaderBand9.Rendering += new System.EventHandler(this.GroupHeaderBand9__Rendering);
            DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            this.Rendering += new System.EventHandler(this.__Rendering);
            GroupHeaderBand23.Rendering += new System.EventHandler(this.GroupHeaderBand23__Rendering);
            GroupHeaderBand22.Rendering += new System.EventHandler(this.GroupHeaderBand22__Rendering);
            GroupHeaderBand26.Rendering += new System.EventHandler(this.GroupHeaderBand26__Rendering);
            DataBand5.Rendering += new System.EventHandler(this.DataBand5__Rendering);
            GroupHeaderBand4.Rendering += new System.EventHandler(this.GroupHeaderBand4__Rendering);
            GroupHeaderBand3.Rendering += new System.EventHandler(this.GroupHeaderBand3__Rendering);
            DataBand2.Rendering += new System.EventHandler(this.DataBand2__Rendering);
            GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
            GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
            Datasp_conAnalisisCtaCte.Rendering += new System.EventHandler(this.Datasp_conAnalisisCtaCte__Rendering);
            GroupHeaderBand18.Rendering += new System.EventHandler(this.GroupHeaderBand18__Rendering);
            GroupHeaderBand21.Rendering += new System.EventHandler(this.GroupHeaderBand21__Rendering);
            GroupHeaderBand17.Rendering += new System.EventHandler(this.GroupHeaderBand17__Rendering);
            DataBand4.Rendering += new System.EventHandler(this.DataBand4__Rendering);
            // Because this subscription is added last, this handler follows __EndRender when the
            // report raises EndRender.
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            #endregion

            // The array holds 82 aggregate objects, each named as a text's name plus _Sum, _Sum1
            // or _Sum2. Each of the twenty footer and summary bands that receive texts in this
            // method supplies four: two texts with one aggregate each and one text with two. That
            // makes 80, and Text323 on PorUniNegVertical supplies the last two.
            this.AggregateFunctions = new object[] {
            this.Text234_Sum1,
            this.Text234_Sum2,
            this.Text237_Sum,
            this.Text243_Sum,
            this.Text247_Sum,
            this.Text249_Sum,
            this.Text256_Sum1,
            this.Text256_Sum2,
            this.Text250_Sum,
            this.Text251_Sum,
            this.Text252_Sum1,
            this.Text252_Sum2,
            this.Text160_Sum,
            this.Text161_Sum,
            this.Text176_Sum1,
            this.Text176_Sum2,
            this.Text306_Sum,
            this.Text307_Sum,
            this.Text164_Sum,
            this.Text165_Sum,
            this.Text177_Sum1,
            this.Text177_Sum2,
            this.Text311_Sum,
            this.Text312_Sum,
            this.Text168_Sum,
            this.Text169_Sum,
            this.Text178_Sum1,
            this.Text178_Sum2,
            this.Text323_Sum1,
            this.Text323_Sum2,
            this.Text308_Sum1,
            this.Text308_Sum2,
            this.Text313_Sum1,
            this.Text313_Sum2,
            this.Text321_Sum,
            this.Text322_Sum,
            this.Text324_Sum1,
            this.Text324_Sum2,
            this.Text315_Sum,
            this.Text316_Sum,
            this.Text317_Sum1,
            this.Text317_Sum2,
            this.Text62_Sum1,
            this.Text62_Sum2,
            this.Text61_Sum,
            this.Text60_Sum,
            this.Text129_Sum,
            this.Text130_Sum,
            this.Text131_Sum1,
            this.Text131_Sum2,
            this.Text67_Sum,
            this.Text68_Sum,
            this.Text69_Sum1,
            this.Text69_Sum2,
            this.Text53_Sum,
            this.Text54_Sum,
            this.Text31_Sum,
            this.Text32_Sum,
            this.Text33_Sum1,
            this.Text33_Sum2,
            this.Text240_Sum,
            this.Text241_Sum,
            this.Text263_Sum,
            this.Text264_Sum,
            this.Text55_Sum1,
            this.Text55_Sum2,
            this.Text71_Sum,
            this.Text72_Sum,
            this.Text74_Sum1,
            this.Text74_Sum2,
            this.Text242_Sum1,
            this.Text242_Sum2,
            this.Text246_Sum,
            this.Text248_Sum,
            this.Text265_Sum1,
            this.Text265_Sum2,
            this.Text253_Sum1,
            this.Text253_Sum2,
            this.Text255_Sum,
            this.Text258_Sum,
            this.Text259_Sum1,
            this.Text259_Sum2};

            #region PorCuentaVertical.Components.Add
            #region PageHeaderBand4.Components.Add
            // Each Components section first clears the container's list and then adds the children
            // with AddRange, so running it again leaves exactly these children rather than
            // duplicates. The array order becomes the order inside the list. For bands whose
            // parent links appear above, it matches the order of those Parent lines.
            PageHeaderBand4.Components.Clear();
            PageHeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text184,
            Text185,
            Text186,
            Text179,
            Text180,
            Text181,
            Text183,
            Text199});
            #endregion

            #region PageFooterBand4.Components.Add
            // PageFooterBand4 gets three texts, Text187 to Text189, like every page footer filled
            // here.
            PageFooterBand4.Components.Clear();
            PageFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text187,
            Text188,
            Text189});
            #endregion

            #region GroupHeaderBand13.Components.Add
            // GroupHeaderBand13 and GroupHeaderBand14 each get three texts and have BeginRender,
            // Rendering and EndRender handlers. GroupHeaderBand15 and GroupHeaderBand16 get no
            // texts and have only Rendering handlers.
            GroupHeaderBand13.Components.Clear();
            GroupHeaderBand13.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text190,
            Text191,
            Text192});
            #endregion

            #region GroupHeaderBand14.Components.Add
            GroupHeaderBand14.Components.Clear();
            GroupHeaderBand14.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text193,
            Text194,
            Text195});
            #endregion

            #region HeaderBand5.Components.Add
            // HeaderBand5 gets twelve texts in non-numeric order: Text196 to Text198 come first,
            // then Text182, then Text200 onward. Text199 goes to PageHeaderBand4 instead, and
            // Text203 to Text206 go to HeaderBand3 on PorUniNeg.
            HeaderBand5.Components.Clear();
            HeaderBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text196,
            Text197,
            Text198,
            Text182,
            Text200,
            Text201,
            Text202,
            Text207,
            Text208,
            Text209,
            Text214,
            Text215});
            #endregion

            #region DataBand3.Components.Add
            // DataBand3 gets twelve cells. Text138 comes last although its number is lowest, and
            // Text225 and Text227 come before Text220 and Text221. The order of this array is the
            // order the band's list keeps.
            DataBand3.Components.Clear();
            DataBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text216,
            Text217,
            Text218,
            Text225,
            Text227,
            Text220,
            Text221,
            Text228,
            Text229,
            Text230,
            Text232,
            Text138});
            #endregion

            #region GroupFooterBand15.Components.Add
            // GroupFooterBand15 puts its two-aggregate text, Text234, second, right after the
            // plain Text233, with Text237 and Text243 holding one aggregate each.
            // GroupFooterBand16 instead puts its two-aggregate text, Text256, last.
            GroupFooterBand15.Components.Clear();
            GroupFooterBand15.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text233,
            Text234,
            Text237,
            Text243});
            #endregion

            #region GroupFooterBand16.Components.Add
            GroupFooterBand16.Components.Clear();
            GroupFooterBand16.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text245,
            Text247,
            Text249,
            Text256});
            #endregion

            #region ReportSummaryBand4.Components.Add
            // In ReportSummaryBand4, Text250, Text251 and Text252 own Text250_Sum, Text251_Sum,
            // Text252_Sum1 and Text252_Sum2, while Text257 owns none. With GroupFooterBand15 and
            // GroupFooterBand16, PorCuentaVertical supplies twelve entries in AggregateFunctions.
            ReportSummaryBand4.Components.Clear();
            ReportSummaryBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text257,
            Text250,
            Text251,
            Text252});
            #endregion

            // The page's own list sets the order in which it holds its bands. It starts with the
            // page header and footer, then the four group headers 13 to 16, HeaderBand5 and
            // DataBand3, then the four footers 13 to 16 and the summary. Unlike Por_Cuenta and
            // PorRut, the footer numbers here run in the same direction as the header numbers.
            PorCuentaVertical.Components.Clear();
            PorCuentaVertical.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            PageHeaderBand4,
            PageFooterBand4,
            GroupHeaderBand13,
            GroupHeaderBand14,
            GroupHeaderBand15,
            GroupHeaderBand16,
            HeaderBand5,
            DataBand3,
            GroupFooterBand13,
            GroupFooterBand14,
            GroupFooterBand15,
            GroupFooterBand16,
            ReportSummaryBand4});
            #endregion

            #region PorRutVertical.Components.Add
            #region PageHeaderBand3.Components.Add
            // PageHeaderBand3 on PorRutVertical takes Text3, Text81, Text82, Text96 to Text98,
            // Text73 and Text80, numbers scattered across the range the other pages use.
            PageHeaderBand3.Components.Clear();
            PageHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text3,
            Text81,
            Text82,
            Text96,
            Text97,
            Text98,
            Text73,
            Text80});
            #endregion

            #region PageFooterBand3.Components.Add
            PageFooterBand3.Components.Clear();
            PageFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text99,
            Text100,
            Text101});
            #endregion

            #region GroupHeaderBand9.Components.Add
            GroupHeaderBand9.Components.Clear();
            GroupHeaderBand9.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text105,
            Text106,
            Text107});
            #endregion

            #region GroupHeaderBand10.Components.Add
            GroupHeaderBand10.Components.Clear();
            GroupHeaderBand10.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text109,
            Text111,
            Text112});
            #endregion

            #region HeaderBand4.Components.Add
            HeaderBand4.Components.Clear();
            HeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text113,
            Text114,
            Text133,
            Text134,
            Text135,
            Text136,
            Text137,
            Text142,
            Text143,
            Text157,
            Text158,
            Text172});
            #endregion

            #region DataBand1.Components.Add
            // DataBand1's eleven cells are added in the same order as their Parent lines,
            // including Text153 between Text147 and Text148. The list, not the numbers, sets their
            // order.
            DataBand1.Components.Clear();
            DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text144,
            Text145,
            Text146,
            Text147,
            Text153,
            Text148,
            Text149,
            Text171,
            Text173,
            Text174,
            Text175});
            #endregion

            #region GroupFooterBand11.Components.Add
            // GroupFooterBand11 lists its plain text, Text159, last, while GroupFooterBand12 and
            // ReportSummaryBand3 list their plain texts first.
            GroupFooterBand11.Components.Clear();
            GroupFooterBand11.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text160,
            Text161,
            Text176,
            Text159});
            #endregion

            #region GroupFooterBand12.Components.Add
            GroupFooterBand12.Components.Clear();
            GroupFooterBand12.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text163,
            Text164,
            Text165,
            Text177});
            #endregion

            #region ReportSummaryBand3.Components.Add
            ReportSummaryBand3.Components.Clear();
            ReportSummaryBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text167,
            Text168,
            Text169,
            Text178});
            #endregion

            // PorRutVertical's band list puts HeaderBand4 after GroupHeaderBand9 and
            // GroupHeaderBand10 but before GroupHeaderBand11 and GroupHeaderBand12, which hold no
            // texts. DataBand1 follows, then footers 9 to 12 and ReportSummaryBand3.
            PorRutVertical.Components.Clear();
            PorRutVertical.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            PageHeaderBand3,
            PageFooterBand3,
            GroupHeaderBand9,
            GroupHeaderBand10,
            HeaderBand4,
            GroupHeaderBand11,
            GroupHeaderBand12,
            DataBand1,
            GroupFooterBand9,
            GroupFooterBand10,
            GroupFooterBand11,
            GroupFooterBand12,
            ReportSummaryBand3});
            #endregion

            #region PorUniNegVertical.Components.Add
            #region PageHeaderBand6.Components.Add
            // PageHeaderBand6's eight texts are added in numeric order, Text266 to Text273, the
            // same order as their Parent lines.
            PageHeaderBand6.Components.Clear();
            PageHeaderBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text266,
            Text267,
            Text268,
            Text269,
            Text270,
            Text271,
            Text272,
            Text273});
            #endregion

            #region PageFooterBand6.Components.Add
            PageFooterBand6.Components.Clear();
            PageFooterBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text274,
            Text275,
            Text276});
            #endregion

            #region GroupHeaderBand26.Components.Add
            GroupHeaderBand26.Components.Clear();
            GroupHeaderBand26.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text318,
            Text319});
            #endregion

            #region GroupHeaderBand22.Components.Add
            GroupHeaderBand22.Components.Clear();
            GroupHeaderBand22.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text277,
            Text278,
            Text279});
            #endregion

            #region GroupHeaderBand23.Components.Add
            GroupHeaderBand23.Components.Clear();
            GroupHeaderBand23.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text280,
            Text281,
            Text282});
            #endregion

            #region HeaderBand6.Components.Add
            // HeaderBand6's list ends with Text325 after Text294, just as DataBand5's list ends
            // with Text326 after Text305.
            HeaderBand6.Components.Clear();
            HeaderBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text283,
            Text284,
            Text285,
            Text286,
            Text287,
            Text288,
            Text289,
            Text290,
            Text291,
            Text292,
            Text293,
            Text294,
            Text325});
            #endregion

            #region DataBand5.Components.Add
            DataBand5.Components.Clear();
            DataBand5.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text295,
            Text296,
            Text297,
            Text298,
            Text299,
            Text300,
            Text301,
            Text302,
            Text303,
            Text304,
            Text305,
            Text326});
            #endregion

            #region GroupFooterBand24.Components.Add
            // GroupFooterBand24's list starts with Text309, the text without an aggregate, as its
            // Parent lines do. Text306, Text307 and the two-aggregate Text308 follow.
            GroupFooterBand24.Components.Clear();
            GroupFooterBand24.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text309,
            Text306,
            Text307,
            Text308});
            #endregion

            #region GroupFooterBand25.Components.Add
            GroupFooterBand25.Components.Clear();
            GroupFooterBand25.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text310,
            Text311,
            Text312,
            Text313});
            #endregion

            #region GroupFooterBand26.Components.Add
            GroupFooterBand26.Components.Clear();
            GroupFooterBand26.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text320,
            Text321,
            Text322,
            Text324});
            #endregion

            #region ReportSummaryBand6.Components.Add
            ReportSummaryBand6.Components.Clear();
            ReportSummaryBand6.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text314,
            Text315,
            Text316,
            Text317});
            #endregion

            // Text323 sits in the page list after PageFooterBand6 and before GroupHeaderBand26, a
            // plain component among bands. This page list has sixteen entries, three more than the
            // other page lists built here.
            PorUniNegVertical.Components.Clear();
            PorUniNegVertical.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            PageHeaderBand6,
            PageFooterBand6,
            Text323,
            GroupHeaderBand26,
            GroupHeaderBand22,
            GroupHeaderBand23,
            HeaderBand6,
            GroupHeaderBand24,
            GroupHeaderBand25,
            DataBand5,
            GroupFooterBand22,
            GroupFooterBand23,
            GroupFooterBand24,
            GroupFooterBand25,
            GroupFooterBand26,
            ReportSummaryBand6});
            #endregion

            #region Por_Cuenta.Components.Add
            #region PageHeaderBand2.Components.Add
            PageHeaderBand2.Components.Clear();
            PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text2,
            Text5,
            Text6,
            Text7,
            Text29,
            Text35,
            Text36,
            Text38});
            #endregion

            #region PageFooterBand2.Components.Add
            PageFooterBand2.Components.Clear();
            PageFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text65,
            Text155,
            Text154});
            #endregion

            #region GroupHeaderBand3.Components.Add
            GroupHeaderBand3.Components.Clear();
            GroupHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text102,
            Text103,
            Text104});
            #endregion

            #region GroupHeaderBand4.Components.Add
            GroupHeaderBand4.Components.Clear();
            GroupHeaderBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text57,
            Text58,
            Text59});
            #endregion

            #region HeaderBand2.Components.Add
            HeaderBand2.Components.Clear();
            HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text84,
            Text85,
            Text86,
            Text87,
            Text88,
            Text89,
            Text90,
            Text91,
            Text92,
            Text93,
            Text94,
            Text95});
            #endregion

            #region DataBand2.Components.Add
            DataBand2.Components.Clear();
            DataBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text117,
            Text118,
            Text119,
            Text120,
            Text121,
            Text122,
            Text123,
            Text124,
            Text125,
            Text126,
            Text127,
            Text128});
            #endregion

            #region GroupFooterBand4.Components.Add
            GroupFooterBand4.Components.Clear();
            GroupFooterBand4.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text63,
            Text62,
            Text61,
            Text60});
            #endregion

            #region GroupFooterBand3.Components.Add
            GroupFooterBand3.Components.Clear();
            GroupFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text132,
            Text129,
            Text130,
            Text131});
            #endregion

            #region ReportSummaryBand1.Components.Add
            ReportSummaryBand1.Components.Clear();
            ReportSummaryBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text66,
            Text67,
            Text68,
            Text69});
            #endregion

            // Por_Cuenta's band list keeps the reversed footer order from its Parent lines:
            // GroupFooterBand8, 7, 4, 3.
            Por_Cuenta.Components.Clear();
            Por_Cuenta.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            PageHeaderBand2,
            PageFooterBand2,
            GroupHeaderBand3,
            GroupHeaderBand4,
            GroupHeaderBand7,
            GroupHeaderBand8,
            HeaderBand2,
            DataBand2,
            GroupFooterBand8,
            GroupFooterBand7,
            GroupFooterBand4,
            GroupFooterBand3,
            ReportSummaryBand1});
            #endregion

            #region PorRut.Components.Add
            #region PageHeaderBand1.Components.Add
            PageHeaderBand1.Components.Clear();
            PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text1,
            Text4,
            Text19,
            Text22,
            Text23,
            Text27,
            Text41,
            Text37});
            #endregion

            #region PageFooterBand1.Components.Add
            PageFooterBand1.Components.Clear();
            PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text64,
            Text77,
            Text78});
            #endregion

            #region GroupHeaderBand1.Components.Add
            GroupHeaderBand1.Components.Clear();
            GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text30,
            Text26,
            Text28});
            #endregion

            #region GroupHeaderBand2.Components.Add
            GroupHeaderBand2.Components.Clear();
            GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text24,
            Text25,
            Text52});
            #endregion

            #region HeaderBand1.Components.Add
            // HeaderBand1's list keeps the non-numeric order of its Parent lines, with Text11
            // before Text10 and Text9 in fifth place.
            HeaderBand1.Components.Clear();
            HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text11,
            Text10,
            Text12,
            Text13,
            Text9,
            Text14,
            Text15,
            Text8,
            Text17,
            Text18,
            Text20,
            Text46,
            Text47});
            #endregion

            #region Datasp_conAnalisisCtaCte.Components.Add
            // Datasp_conAnalisisCtaCte's list holds its nine prefixed cells and then Text16,
            // Text21, Text48 and Text49. That is thirteen in all, matching the count of
            // HeaderBand1's texts.
            Datasp_conAnalisisCtaCte.Components.Clear();
            Datasp_conAnalisisCtaCte.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Datasp_conAnalisisCtaCte_fecha,
            Datasp_conAnalisisCtaCte_numero,
            Datasp_conAnalisisCtaCte_TipoComprobante,
            Datasp_conAnalisisCtaCte_glosa_linea,
            Datasp_conAnalisisCtaCte_debe,
            Datasp_conAnalisisCtaCte_haber,
            Datasp_conAnalisisCtaCte_NombreDocto,
            Datasp_conAnalisisCtaCte_num_docto,
            Datasp_conAnalisisCtaCte_vencimiento,
            Text16,
            Text21,
            Text48,
            Text49});
            #endregion

            #region GroupFooterBand2.Components.Add
            // GroupFooterBand2's list keeps the plain Text56 first and the two-aggregate Text55
            // last, as its Parent lines do.
            GroupFooterBand2.Components.Clear();
            GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            Text56,
            Text53,
            Text54,
            Text55});
            #endregion
            #endregion

            // The last step hands control to InitializeComponent10. Every link, handler and
            // aggregate set above is already in place when it runs.
            InitializeComponent10();
        }
    }
}
