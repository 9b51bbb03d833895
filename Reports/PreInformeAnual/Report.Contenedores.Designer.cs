namespace Reports
{
#pragma warning disable 1591

    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Wires the layout built elsewhere into one tree. It sets each component's Page and
        /// Parent, hooks the render and data-source events, lists the aggregate totals, fills every
        /// band's component list and registers the data dictionary. All of this runs inside the
        /// designer region, so changes made by hand here are lost when the designer regenerates the
        /// file.
        /// </summary>
        public void InitializeComponent5()
        {
            #region StiReport Designer generated code - do not modify
            // Every component gets both a Page and a Parent. Parent decides which band the
            // component repeats with, while Page ties it to the single page Principal.
            this.Text85.Page = this.Principal;
            this.Text85.Parent = this.DatapreCargaValores;
            this.Text84.Page = this.Principal;
            this.Text84.Parent = this.DatapreCargaValores;
            this.Text83.Page = this.Principal;
            this.Text83.Parent = this.DatapreCargaValores;
            this.Text34.Page = this.Principal;
            this.Text34.Parent = this.DatapreCargaValores;
            this.Text32.Page = this.Principal;
            this.Text32.Parent = this.DatapreCargaValores;
            this.Text98.Page = this.Principal;
            this.Text98.Parent = this.DatapreCargaValores;
            this.Text10.Page = this.Principal;
            this.Text10.Parent = this.DatapreCargaValores;
            // The DatapreCargaValores_xxx names follow the preCargaValores columns: a three-letter
            // month abbreviation plus "pres" or "real". Renaming a column in the source should go
            // together with the matching component.
            this.DatapreCargaValores_enepres.Page = this.Principal;
            this.DatapreCargaValores_enepres.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_febpres.Page = this.Principal;
            this.DatapreCargaValores_febpres.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_marpres.Page = this.Principal;
            this.DatapreCargaValores_marpres.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_abrpres.Page = this.Principal;
            this.DatapreCargaValores_abrpres.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_maypres.Page = this.Principal;
            this.DatapreCargaValores_maypres.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_junpres.Page = this.Principal;
            this.DatapreCargaValores_junpres.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_julpres.Page = this.Principal;
            this.DatapreCargaValores_julpres.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_agopres.Page = this.Principal;
            this.DatapreCargaValores_agopres.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_seppres.Page = this.Principal;
            this.DatapreCargaValores_seppres.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_octpres.Page = this.Principal;
            this.DatapreCargaValores_octpres.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_novpres.Page = this.Principal;
            this.DatapreCargaValores_novpres.Parent = this.DatapreCargaValores;
            this.Text2.Page = this.Principal;
            this.Text2.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_enereal.Page = this.Principal;
            this.DatapreCargaValores_enereal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_febreal.Page = this.Principal;
            this.DatapreCargaValores_febreal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_marreal.Page = this.Principal;
            this.DatapreCargaValores_marreal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_abrreal.Page = this.Principal;
            this.DatapreCargaValores_abrreal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_mayreal.Page = this.Principal;
            this.DatapreCargaValores_mayreal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_junreal.Page = this.Principal;
            this.DatapreCargaValores_junreal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_julreal.Page = this.Principal;
            this.DatapreCargaValores_julreal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_agoreal.Page = this.Principal;
            this.DatapreCargaValores_agoreal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_sepreal.Page = this.Principal;
            this.DatapreCargaValores_sepreal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_octreal.Page = this.Principal;
            this.DatapreCargaValores_octreal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_novreal.Page = this.Principal;
            this.DatapreCargaValores_novreal.Parent = this.DatapreCargaValores;
            this.DatapreCargaValores_dicreal.Page = this.Principal;
            this.DatapreCargaValores_dicreal.Parent = this.DatapreCargaValores;
            this.Text6.Page = this.Principal;
            this.Text6.Parent = this.DatapreCargaValores;
            this.Text9.Page = this.Principal;
            this.Text9.Parent = this.DatapreCargaValores;
            this.Text23.Page = this.Principal;
            this.Text23.Parent = this.DatapreCargaValores;
            this.Text25.Page = this.Principal;
            this.Text25.Parent = this.DatapreCargaValores;
            this.Text27.Page = this.Principal;
            this.Text27.Parent = this.DatapreCargaValores;
            this.Text29.Page = this.Principal;
            this.Text29.Parent = this.DatapreCargaValores;
            this.Text33.Page = this.Principal;
            this.Text33.Parent = this.DatapreCargaValores;
            this.Text70.Page = this.Principal;
            this.Text70.Parent = this.DatapreCargaValores;
            this.Text72.Page = this.Principal;
            this.Text72.Parent = this.DatapreCargaValores;
            this.Text73.Page = this.Principal;
            this.Text73.Parent = this.DatapreCargaValores;
            this.Text74.Page = this.Principal;
            this.Text74.Parent = this.DatapreCargaValores;
            this.Text75.Page = this.Principal;
            this.Text75.Parent = this.DatapreCargaValores;
            this.Text76.Page = this.Principal;
            this.Text76.Parent = this.DatapreCargaValores;
            this.Text77.Page = this.Principal;
            this.Text77.Parent = this.DatapreCargaValores;
            this.Text78.Page = this.Principal;
            this.Text78.Parent = this.DatapreCargaValores;
            this.Text79.Page = this.Principal;
            this.Text79.Parent = this.DatapreCargaValores;
            this.Text80.Page = this.Principal;
            this.Text80.Parent = this.DatapreCargaValores;
            this.Text81.Page = this.Principal;
            this.Text81.Parent = this.DatapreCargaValores;
            this.Text82.Page = this.Principal;
            this.Text82.Parent = this.DatapreCargaValores;
            this.Text96.Page = this.Principal;
            this.Text96.Parent = this.DatapreCargaValores;
            // These StartPoint/EndPoint pairs sit inside the data band, so their positions move
            // with each printed row. They are linked to the page-level rectangles through the
            // primitive's own settings, not through anything here.
            this.StartPointPrimitive1.Page = this.Principal;
            this.StartPointPrimitive1.Parent = this.DatapreCargaValores;
            this.EndPointPrimitive1.Page = this.Principal;
            this.EndPointPrimitive1.Parent = this.DatapreCargaValores;
            this.StartPointPrimitive2.Page = this.Principal;
            this.StartPointPrimitive2.Parent = this.DatapreCargaValores;
            this.EndPointPrimitive2.Page = this.Principal;
            this.EndPointPrimitive2.Parent = this.DatapreCargaValores;
            this.StartPointPrimitive3.Page = this.Principal;
            this.StartPointPrimitive3.Parent = this.DatapreCargaValores;
            this.EndPointPrimitive3.Page = this.Principal;
            this.EndPointPrimitive3.Parent = this.DatapreCargaValores;
            this.StartPointPrimitive4.Page = this.Principal;
            this.StartPointPrimitive4.Parent = this.DatapreCargaValores;
            this.EndPointPrimitive4.Page = this.Principal;
            this.EndPointPrimitive4.Parent = this.DatapreCargaValores;
            this.StartPointPrimitive5.Page = this.Principal;
            this.StartPointPrimitive5.Parent = this.DatapreCargaValores;
            this.EndPointPrimitive5.Page = this.Principal;
            this.EndPointPrimitive5.Parent = this.DatapreCargaValores;
            this.StartPointPrimitive6.Page = this.Principal;
            this.StartPointPrimitive6.Parent = this.DatapreCargaValores;
            this.EndPointPrimitive6.Page = this.Principal;
            this.EndPointPrimitive6.Parent = this.DatapreCargaValores;
            this.StartPointPrimitive7.Page = this.Principal;
            this.StartPointPrimitive7.Parent = this.DatapreCargaValores;
            this.EndPointPrimitive7.Page = this.Principal;
            this.EndPointPrimitive7.Parent = this.DatapreCargaValores;
            this.StartPointPrimitive8.Page = this.Principal;
            this.StartPointPrimitive8.Parent = this.DatapreCargaValores;
            this.EndPointPrimitive8.Page = this.Principal;
            this.EndPointPrimitive8.Parent = this.DatapreCargaValores;

            // The group footer's Parent is the page, as for every band. Its texts are parented to
            // the footer, so they print once when a group closes, after that group's detail rows.
            this.GroupFooterBand1.Page = this.Principal;
            this.GroupFooterBand1.Parent = this.Principal;
            this.Text26.Page = this.Principal;
            this.Text26.Parent = this.GroupFooterBand1;
            this.Text44.Page = this.Principal;
            this.Text44.Parent = this.GroupFooterBand1;
            this.Text45.Page = this.Principal;
            this.Text45.Parent = this.GroupFooterBand1;
            this.Text46.Page = this.Principal;
            this.Text46.Parent = this.GroupFooterBand1;
            this.Text47.Page = this.Principal;
            this.Text47.Parent = this.GroupFooterBand1;
            this.Text48.Page = this.Principal;
            this.Text48.Parent = this.GroupFooterBand1;
            this.Text49.Page = this.Principal;
            this.Text49.Parent = this.GroupFooterBand1;
            this.Text50.Page = this.Principal;
            this.Text50.Parent = this.GroupFooterBand1;
            this.Text51.Page = this.Principal;
            this.Text51.Parent = this.GroupFooterBand1;
            this.Text52.Page = this.Principal;
            this.Text52.Parent = this.GroupFooterBand1;
            this.Text53.Page = this.Principal;
            this.Text53.Parent = this.GroupFooterBand1;
            this.Text54.Page = this.Principal;
            this.Text54.Parent = this.GroupFooterBand1;
            this.Text55.Page = this.Principal;
            this.Text55.Parent = this.GroupFooterBand1;
            this.Text56.Page = this.Principal;
            this.Text56.Parent = this.GroupFooterBand1;
            this.Text57.Page = this.Principal;
            this.Text57.Parent = this.GroupFooterBand1;
            this.Text58.Page = this.Principal;
            this.Text58.Parent = this.GroupFooterBand1;
            this.Text59.Page = this.Principal;
            this.Text59.Parent = this.GroupFooterBand1;
            this.Text60.Page = this.Principal;
            this.Text60.Parent = this.GroupFooterBand1;
            this.Text61.Page = this.Principal;
            this.Text61.Parent = this.GroupFooterBand1;
            this.Text62.Page = this.Principal;
            this.Text62.Parent = this.GroupFooterBand1;
            this.Text63.Page = this.Principal;
            this.Text63.Parent = this.GroupFooterBand1;
            this.Text64.Page = this.Principal;
            this.Text64.Parent = this.GroupFooterBand1;
            // Rectangle primitives take the page as Parent, not a band. They span several bands
            // and are anchored by start and end point components that live inside the bands. That
            // is why the rectangles also appear in Principal's component list further down.
            this.RectanglePrimitive1.Page = this.Principal;
            this.RectanglePrimitive1.Parent = this.Principal;
            this.Text65.Page = this.Principal;
            this.Text65.Parent = this.GroupFooterBand1;
            this.Text66.Page = this.Principal;
            this.Text66.Parent = this.GroupFooterBand1;
            this.Text67.Page = this.Principal;
            this.Text67.Parent = this.GroupFooterBand1;
            this.Text69.Page = this.Principal;
            this.Text69.Parent = this.GroupFooterBand1;
            this.Text68.Page = this.Principal;
            this.Text68.Parent = this.GroupFooterBand1;
            this.Text107.Page = this.Principal;
            this.Text107.Parent = this.GroupFooterBand1;
            this.Text108.Page = this.Principal;
            this.Text108.Parent = this.GroupFooterBand1;
            this.Text124.Page = this.Principal;
            this.Text124.Parent = this.GroupFooterBand1;
            this.Text125.Page = this.Principal;
            this.Text125.Parent = this.GroupFooterBand1;
            this.Text126.Page = this.Principal;
            this.Text126.Parent = this.GroupFooterBand1;
            this.Text127.Page = this.Principal;
            this.Text127.Parent = this.GroupFooterBand1;
            this.Text128.Page = this.Principal;
            this.Text128.Parent = this.GroupFooterBand1;
            this.Text129.Page = this.Principal;
            this.Text129.Parent = this.GroupFooterBand1;
            this.Text130.Page = this.Principal;
            this.Text130.Parent = this.GroupFooterBand1;
            this.Text131.Page = this.Principal;
            this.Text131.Parent = this.GroupFooterBand1;
            this.Text132.Page = this.Principal;
            this.Text132.Parent = this.GroupFooterBand1;
            this.Text133.Page = this.Principal;
            this.Text133.Parent = this.GroupFooterBand1;
            this.Text134.Page = this.Principal;
            this.Text134.Parent = this.GroupFooterBand1;
            this.Text135.Page = this.Principal;
            this.Text135.Parent = this.GroupFooterBand1;
            this.Text136.Page = this.Principal;
            this.Text136.Parent = this.GroupFooterBand1;
            this.Text137.Page = this.Principal;
            this.Text137.Parent = this.GroupFooterBand1;
            // RectanglePrimitive2 to RectanglePrimitive8 have no point components assigned in this
            // method. Their anchors, if any, come only from StartPointPrimitive2 to
            // StartPointPrimitive8 and the matching end points in the data band above.
            this.RectanglePrimitive8.Page = this.Principal;
            this.RectanglePrimitive8.Parent = this.Principal;
            this.RectanglePrimitive7.Page = this.Principal;
            this.RectanglePrimitive7.Parent = this.Principal;
            this.RectanglePrimitive6.Page = this.Principal;
            this.RectanglePrimitive6.Parent = this.Principal;
            this.RectanglePrimitive5.Page = this.Principal;
            this.RectanglePrimitive5.Parent = this.Principal;
            this.RectanglePrimitive4.Page = this.Principal;
            this.RectanglePrimitive4.Parent = this.Principal;
            this.RectanglePrimitive3.Page = this.Principal;
            this.RectanglePrimitive3.Parent = this.Principal;
            this.RectanglePrimitive2.Page = this.Principal;
            this.RectanglePrimitive2.Parent = this.Principal;
            this.RectanglePrimitive9.Page = this.Principal;
            this.RectanglePrimitive9.Parent = this.Principal;
            // Here the start and end points belong to the group footer band while the matching
            // rectangle belongs to the page. The rectangle's extent on each rendered page is
            // therefore set by where the footer prints. Moving these points to another band
            // changes which rows the frame encloses.
            this.StartPointPrimitive9.Page = this.Principal;
            this.StartPointPrimitive9.Parent = this.GroupFooterBand1;
            this.EndPointPrimitive9.Page = this.Principal;
            this.EndPointPrimitive9.Parent = this.GroupFooterBand1;
            this.RectanglePrimitive11.Page = this.Principal;
            this.RectanglePrimitive11.Parent = this.Principal;
            this.StartPointPrimitive11.Page = this.Principal;
            this.StartPointPrimitive11.Parent = this.GroupFooterBand1;
            this.EndPointPrimitive11.Page = this.Principal;
            this.EndPointPrimitive11.Parent = this.GroupFooterBand1;
            this.RectanglePrimitive12.Page = this.Principal;
            this.RectanglePrimitive12.Parent = this.Principal;
            this.StartPointPrimitive12.Page = this.Principal;
            this.StartPointPrimitive12.Parent = this.GroupFooterBand1;
            this.EndPointPrimitive12.Page = this.Principal;
            this.EndPointPrimitive12.Parent = this.GroupFooterBand1;
            this.RectanglePrimitive13.Page = this.Principal;
            this.RectanglePrimitive13.Parent = this.Principal;
            this.StartPointPrimitive13.Page = this.Principal;
            this.StartPointPrimitive13.Parent = this.GroupFooterBand1;
            this.EndPointPrimitive13.Page = this.Principal;
            this.EndPointPrimitive13.Parent = this.GroupFooterBand1;
            this.RectanglePrimitive14.Page = this.Principal;
            this.RectanglePrimitive14.Parent = this.Principal;
            this.StartPointPrimitive14.Page = this.Principal;
            this.StartPointPrimitive14.Parent = this.GroupFooterBand1;
            this.EndPointPrimitive14.Page = this.Principal;
            this.EndPointPrimitive14.Parent = this.GroupFooterBand1;
            this.RectanglePrimitive15.Page = this.Principal;
            this.RectanglePrimitive15.Parent = this.Principal;
            this.StartPointPrimitive15.Page = this.Principal;
            this.StartPointPrimitive15.Parent = this.GroupFooterBand1;
            this.EndPointPrimitive15.Page = this.Principal;
            this.EndPointPrimitive15.Parent = this.GroupFooterBand1;
            this.RectanglePrimitive16.Page = this.Principal;
            this.RectanglePrimitive16.Parent = this.Principal;
            this.StartPointPrimitive16.Page = this.Principal;
            this.StartPointPrimitive16.Parent = this.GroupFooterBand1;
            this.EndPointPrimitive16.Page = this.Principal;
            this.EndPointPrimitive16.Parent = this.GroupFooterBand1;
            this.RectanglePrimitive10.Page = this.Principal;
            this.RectanglePrimitive10.Parent = this.Principal;
            this.StartPointPrimitive10.Page = this.Principal;
            this.StartPointPrimitive10.Parent = this.GroupFooterBand1;
            this.EndPointPrimitive10.Page = this.Principal;
            this.EndPointPrimitive10.Parent = this.GroupFooterBand1;
            // The group header's begin and end render events drive handlers that are not in this
            // method. They fire once per group, around that group's header output.
            this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            // Rendering on the data band fires once for each row as it is rendered. A handler here
            // sees the current preCargaValores row before the next one is read.
            this.DatapreCargaValores.Rendering += new System.EventHandler(this.DatapreCargaValores__Rendering);
            // EndRender on the report fires once, after all pages are built. It is the last hook
            // before the output is delivered.
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);

            // The engine only resets and accumulates aggregate objects that are listed in
            // AggregateFunctions. A Sum object that a footer text uses but is missing from this
            // array is never filled. Text137 alone carries 24 entries, and Text125 to Text136
            // carry two each, so the list must grow with any new total.
            this.AggregateFunctions = new object[] {
                this.Text26_Sum,
                this.Text44_Sum,
                this.Text45_Sum,
                this.Text46_Sum,
                this.Text47_Sum,
                this.Text48_Sum,
                this.Text49_Sum,
                this.Text50_Sum,
                this.Text51_Sum,
                this.Text52_Sum,
                this.Text53_Sum,
                this.Text54_Sum,
                this.Text55_Sum,
                this.Text56_Sum,
                this.Text57_Sum,
                this.Text58_Sum,
                this.Text59_Sum,
                this.Text60_Sum,
                this.Text61_Sum,
                this.Text62_Sum,
                this.Text63_Sum,
                this.Text64_Sum,
                this.Text65_Sum,
                this.Text66_Sum,
                this.Text69_Sum1,
                this.Text69_Sum2,
                this.Text69_Sum3,
                this.Text69_Sum4,
                this.Text69_Sum5,
                this.Text69_Sum6,
                this.Text69_Sum7,
                this.Text69_Sum8,
                this.Text69_Sum9,
                this.Text69_Sum10,
                this.Text69_Sum11,
                this.Text69_Sum12,
                this.Text68_Sum1,
                this.Text68_Sum2,
                this.Text68_Sum3,
                this.Text68_Sum4,
                this.Text68_Sum5,
                this.Text68_Sum6,
                this.Text68_Sum7,
                this.Text68_Sum8,
                this.Text68_Sum9,
                this.Text68_Sum10,
                this.Text68_Sum11,
                this.Text68_Sum12,
                this.Text125_Sum1,
                this.Text125_Sum2,
                this.Text126_Sum1,
                this.Text126_Sum2,
                this.Text127_Sum1,
                this.Text127_Sum2,
                this.Text128_Sum1,
                this.Text128_Sum2,
                this.Text129_Sum1,
                this.Text129_Sum2,
                this.Text130_Sum1,
                this.Text130_Sum2,
                this.Text131_Sum1,
                this.Text131_Sum2,
                this.Text132_Sum1,
                this.Text132_Sum2,
                this.Text133_Sum1,
                this.Text133_Sum2,
                this.Text134_Sum1,
                this.Text134_Sum2,
                this.Text135_Sum1,
                this.Text135_Sum2,
                this.Text136_Sum1,
                this.Text136_Sum2,
                this.Text137_Sum1,
                this.Text137_Sum2,
                this.Text137_Sum3,
                this.Text137_Sum4,
                this.Text137_Sum5,
                this.Text137_Sum6,
                this.Text137_Sum7,
                this.Text137_Sum8,
                this.Text137_Sum9,
                this.Text137_Sum10,
                this.Text137_Sum11,
                this.Text137_Sum12,
                this.Text137_Sum13,
                this.Text137_Sum14,
                this.Text137_Sum15,
                this.Text137_Sum16,
                this.Text137_Sum17,
                this.Text137_Sum18,
                this.Text137_Sum19,
                this.Text137_Sum20,
                this.Text137_Sum21,
                this.Text137_Sum22,
                this.Text137_Sum23,
                this.Text137_Sum24};

            // Every band list is cleared before it is filled. Running the initializer again
            // therefore rebuilds the same contents instead of appending duplicates.
            this.PageHeaderBand1.Components.Clear();
            // Order inside a band's collection is the order in which the components are drawn.
            // Later entries paint over earlier ones where they overlap.
            this.PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text5,
            this.Text1,
            this.Text31,
            this.Text35,
            this.Text37,
            this.Text38,
            this.Text36,
            this.Text39,
            this.Text40,
            this.Text41,
            this.Text42,
            this.Text43,
            this.Text28,
            this.Text24,
            this.Text30});
            this.HeaderBand1.Components.Clear();
            this.HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text11,
            this.Text3,
            this.Text4,
            this.Text7,
            this.Text8,
            this.Text12,
            this.Text13,
            this.Text15,
            this.Text16,
            this.Text17,
            this.Text18,
            this.Text19,
            this.Text20,
            this.Text14});
            this.GroupHeaderBand2.Components.Clear();
            this.GroupHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text21});
            this.GroupHeaderBand1.Components.Clear();
            this.GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text22});
            // This list holds every component parented to DatapreCargaValores above, so they print
            // per detail row. It includes the twelve "real" fields and eleven "pres" fields bound
            // by name.
            this.DatapreCargaValores.Components.Clear();
            this.DatapreCargaValores.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text92,
            this.Text93,
            this.Text94,
            this.Text95,
            this.Text99,
            this.Text100,
            this.Text101,
            this.Text102,
            this.Text103,
            this.Text104,
            this.Text105,
            this.Text71,
            this.Text97,
            this.Text90,
            this.Text89,
            this.Text88,
            this.Text87,
            this.Text86,
            this.Text85,
            this.Text84,
            this.Text83,
            this.Text34,
            this.Text32,
            this.Text98,
            this.Text10,
            this.DatapreCargaValores_enepres,
            this.DatapreCargaValores_febpres,
            this.DatapreCargaValores_marpres,
            this.DatapreCargaValores_abrpres,
            this.DatapreCargaValores_maypres,
            this.DatapreCargaValores_junpres,
            this.DatapreCargaValores_julpres,
            this.DatapreCargaValores_agopres,
            this.DatapreCargaValores_seppres,
            this.DatapreCargaValores_octpres,
            this.DatapreCargaValores_novpres,
            this.Text2,
            this.DatapreCargaValores_enereal,
            this.DatapreCargaValores_febreal,
            this.DatapreCargaValores_marreal,
            this.DatapreCargaValores_abrreal,
            this.DatapreCargaValores_mayreal,
            this.DatapreCargaValores_junreal,
            this.DatapreCargaValores_julreal,
            this.DatapreCargaValores_agoreal,
            this.DatapreCargaValores_sepreal,
            this.DatapreCargaValores_octreal,
            this.DatapreCargaValores_novreal,
            this.DatapreCargaValores_dicreal,
            this.Text6,
            this.Text9,
            this.Text23,
            this.Text25,
            this.Text27,
            this.Text29,
            this.Text33,
            this.Text70,
            this.Text72,
            this.Text73,
            this.Text74,
            this.Text75,
            this.Text76,
            this.Text77,
            this.Text78,
            this.Text79,
            this.Text80,
            this.Text81,
            this.Text82,
            this.Text96,
            this.StartPointPrimitive1,
            this.EndPointPrimitive1,
            this.StartPointPrimitive2,
            this.EndPointPrimitive2,
            this.StartPointPrimitive3,
            this.EndPointPrimitive3,
            this.StartPointPrimitive4,
            this.EndPointPrimitive4,
            this.StartPointPrimitive5,
            this.EndPointPrimitive5,
            this.StartPointPrimitive6,
            this.EndPointPrimitive6,
            this.StartPointPrimitive7,
            this.EndPointPrimitive7,
            this.StartPointPrimitive8,
            this.EndPointPrimitive8});
            // The footer's texts are where the group totals listed in AggregateFunctions are
            // shown. The point primitives here anchor the page-level rectangles to the footer.
            this.GroupFooterBand1.Components.Clear();
            this.GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text26,
            this.Text44,
            this.Text45,
            this.Text46,
            this.Text47,
            this.Text48,
            this.Text49,
            this.Text50,
            this.Text51,
            this.Text52,
            this.Text53,
            this.Text54,
            this.Text55,
            this.Text56,
            this.Text57,
            this.Text58,
            this.Text59,
            this.Text60,
            this.Text61,
            this.Text62,
            this.Text63,
            this.Text64,
            this.Text65,
            this.Text66,
            this.Text67,
            this.Text69,
            this.Text68,
            this.Text107,
            this.Text108,
            this.Text124,
            this.Text125,
            this.Text126,
            this.Text127,
            this.Text128,
            this.Text129,
            this.Text130,
            this.Text131,
            this.Text132,
            this.Text133,
            this.Text134,
            this.Text135,
            this.Text136,
            this.Text137,
            this.StartPointPrimitive9,
            this.EndPointPrimitive9,
            this.StartPointPrimitive11,
            this.EndPointPrimitive11,
            this.StartPointPrimitive12,
            this.EndPointPrimitive12,
            this.StartPointPrimitive13,
            this.EndPointPrimitive13,
            this.StartPointPrimitive14,
            this.EndPointPrimitive14,
            this.StartPointPrimitive15,
            this.EndPointPrimitive15,
            this.StartPointPrimitive16,
            this.EndPointPrimitive16,
            this.StartPointPrimitive10,
            this.EndPointPrimitive10});
            // The order of bands on the page sets how groups nest. GroupHeaderBand2 comes before
            // GroupHeaderBand1, so it is the outer group and GroupHeaderBand1 the inner one. With
            // a single group footer, that footer pairs with the inner header. Reordering these
            // entries changes the grouping and which group the totals close.
            this.Principal.Components.Clear();
            this.Principal.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.PageHeaderBand1,
            this.PageFooterBand1,
            this.HeaderBand1,
            this.GroupHeaderBand2,
            this.GroupHeaderBand1,
            this.DatapreCargaValores,
            this.GroupFooterBand1,
            this.RectanglePrimitive1,
            this.RectanglePrimitive8,
            this.RectanglePrimitive7,
            this.RectanglePrimitive6,
            this.RectanglePrimitive5,
            this.RectanglePrimitive4,
            this.RectanglePrimitive3,
            this.RectanglePrimitive2,
            this.RectanglePrimitive9,
            this.RectanglePrimitive11,
            this.RectanglePrimitive12,
            this.RectanglePrimitive13,
            this.RectanglePrimitive14,
            this.RectanglePrimitive15,
            this.RectanglePrimitive16,
            this.RectanglePrimitive10});
            // The report has exactly one page template, Principal. Every band above must belong to
            // it, because no other page exists to render them.
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
            this.Principal});
            // 
            // sp_Registro_Sel
            // 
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
                new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("imagen1", "imagen1", "imagen1", typeof(byte[])),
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
                new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string))});
            // The declared column types must match what the source returns at run time. rutemp and
            // rut_rep are int while their check digits digemp and dv_rep are strings, and imagen1
            // is held as a byte array for the company image.
            this.Dictionary.DataSources.Add(this.sp_Registro_Sel);
            // DatosUnidadIni, DatosUnidadFin and UnidadesNegocio share the same two columns,
            // idUniNeg and descripcion. Each one gets its own SQL command through its Connecting
            // handler below.
            this.DatosUnidadIni.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.Dictionary.DataSources.Add(this.DatosUnidadIni);
            this.DatosUnidadFin.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.Dictionary.DataSources.Add(this.DatosUnidadFin);
            this.UnidadesNegocio.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.Dictionary.DataSources.Add(this.UnidadesNegocio);
            // codsuc is declared as long here and in DatosSucursal. Comparing it against an int
            // value needs a conversion on one side.
            this.priSucursales.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("codsuc", "codsuc", "codsuc", typeof(long)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nomsuc", "nomsuc", "nomsuc", typeof(string))});
            this.Dictionary.DataSources.Add(this.priSucursales);
            // Each month appears as a budget/actual pair (enepres/enereal through
            // dicpres/dicreal). The row also carries presupuesto, real and their accumulated
            // counterparts presupuestoacumulado and realacumulado. The amounts are decimal, so
            // monetary sums carry no floating-point rounding.
            this.preCargaValores.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("grupo", "grupo", "grupo", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("item", "item", "item", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("enepres", "enepres", "enepres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("unineg", "unineg", "unineg", typeof(int)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("enereal", "enereal", "enereal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("febpres", "febpres", "febpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("febreal", "febreal", "febreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("marpres", "marpres", "marpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("marreal", "marreal", "marreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("abrpres", "abrpres", "abrpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("abrreal", "abrreal", "abrreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("maypres", "maypres", "maypres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("mayreal", "mayreal", "mayreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("junpres", "junpres", "junpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("junreal", "junreal", "junreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("julpres", "julpres", "julpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("julreal", "julreal", "julreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("agopres", "agopres", "agopres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("agoreal", "agoreal", "agoreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("seppres", "seppres", "seppres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("sepreal", "sepreal", "sepreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("octpres", "octpres", "octpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("octreal", "octreal", "octreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("novpres", "novpres", "novpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("novreal", "novreal", "novreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("dicpres", "dicpres", "dicpres", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("dicreal", "dicreal", "dicreal", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nom_item", "nom_item", "nom_item", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nom_unineg", "nom_unineg", "nom_unineg", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("presupuesto", "presupuesto", "presupuesto", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("real", "real", "real", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("desc_cuenta", "desc_cuenta", "desc_cuenta", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nomgrupo", "nomgrupo", "nomgrupo", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("presupuestoacumulado", "presupuestoacumulado", "presupuestoacumulado", typeof(decimal)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("realacumulado", "realacumulado", "realacumulado", typeof(decimal))});
            // The three parameter names, @periodo, @item and @unineg, must match the stored
            // procedure's parameter names exactly. Each starts at 0 until the report sets a value
            // before the source connects.
            this.preCargaValores.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                new Stimulsoft.Report.Dictionary.StiDataParameter("@periodo", 8, 0),
                new Stimulsoft.Report.Dictionary.StiDataParameter("@item", 8, 0),
                new Stimulsoft.Report.Dictionary.StiDataParameter("@unineg", 8, 0)});
            this.Dictionary.DataSources.Add(this.preCargaValores);
            // Type is set to StoredProcedure, so the command text is sent as a procedure name
            // rather than as an ad-hoc SQL query. Without it, the parameters above would not be
            // bound as procedure arguments.
            this.preCargaValores.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            this.DatosSucursal.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("codsuc", "codsuc", "codsuc", typeof(long)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("nomsuc", "nomsuc", "nomsuc", typeof(string))});
            this.Dictionary.DataSources.Add(this.DatosSucursal);
            // Items, Grupos and GrupoiNFO share the same descripcion/codigo shape. They are
            // separate sources so that each can be filtered by its own SQL command.
            this.Items.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("codigo", "codigo", "codigo", typeof(int))});
            this.Dictionary.DataSources.Add(this.Items);
            this.Grupos.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("codigo", "codigo", "codigo", typeof(int))});
            this.Dictionary.DataSources.Add(this.Grupos);
            // idmes is declared as long while the month name mes is text. Lookups against an int
            // month number need a conversion.
            this.Meses.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("idmes", "idmes", "idmes", typeof(long)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(string))});
            this.Dictionary.DataSources.Add(this.Meses);
            this.GrupoiNFO.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string)),
                new Stimulsoft.Report.Dictionary.StiDataColumn("codigo", "codigo", "codigo", typeof(int))});
            this.Dictionary.DataSources.Add(this.GrupoiNFO);
            // Every SQL data source resolves its connection through the name "CONECCIONPELVINEX".
            // Renaming the database entry without renaming the sources' references leaves them
            // with no connection.
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("CONECCIONPELVINEX", "CONECCIONPELVINEX", "Initial Catalog=PELDAREX_7;Integrated Security=False;Data Source=reports-db.example,47945;Persist Security Info=False", false));
            // Each data source's Connecting event runs a Get..._SqlCommand handler just before its
            // query opens. That lets the command text be built at run time, for example from
            // report variables, instead of being fixed at design time.
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            this.DatosUnidadIni.Connecting += new System.EventHandler(this.GetDatosUnidadIni_SqlCommand);
            this.DatosUnidadFin.Connecting += new System.EventHandler(this.GetDatosUnidadFin_SqlCommand);
            this.UnidadesNegocio.Connecting += new System.EventHandler(this.GetUnidadesNegocio_SqlCommand);
            this.priSucursales.Connecting += new System.EventHandler(this.GetpriSucursales_SqlCommand);
            // For preCargaValores the handler runs before the stored procedure executes. Values
            // for @periodo, @item and @unineg have to be in place by then, or the defaults of 0
            // are sent.
            this.preCargaValores.Connecting += new System.EventHandler(this.GetpreCargaValores_SqlCommand);
            this.DatosSucursal.Connecting += new System.EventHandler(this.GetDatosSucursal_SqlCommand);
            this.Items.Connecting += new System.EventHandler(this.GetItems_SqlCommand);
            this.Grupos.Connecting += new System.EventHandler(this.GetGrupos_SqlCommand);
            this.Meses.Connecting += new System.EventHandler(this.GetMeses_SqlCommand);
            this.GrupoiNFO.Connecting += new System.EventHandler(this.GetGrupoiNFO_SqlCommand);
            #endregion StiReport Designer generated code - do not modify
        }
    }
#pragma warning restore 1591
}
