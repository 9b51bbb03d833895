namespace Reports
{
    using System;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Drawing.Printing;
    using System.Resources;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Base.Json;
    using Stimulsoft.Base.Json.Linq;
    using Stimulsoft.Controls;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Export;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.CrossTab;
    using Stimulsoft.Report.Chart;
    using Stimulsoft.Report.Print;
    using Stimulsoft.Report.Units;
    using Stimulsoft.Report.Styles;
    using Stimulsoft.Report.Components.TextFormats;
    using Stimulsoft.Report.BarCodes;
    using Stimulsoft.Report.Dictionary;
    #region StiReport.cs
    //------------------------------------------------------------
    public partial class Report : Stimulsoft.Report.StiReport
    {
    #region Help Methods
        public void InitializeComponent3()
        {
        	
        	
        	
            
            
            // 
            // Text85
            // 
            this.Text85.Interaction = null;
            // Zero margins let the number fill the whole cell, so right-aligned totals line up
            // with the column edges above them.
            this.Text85.Margins = new Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0);
            this.Text85.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Black);
            // Text85 shows a count in the grand footer. The number format keeps it consistent with
            // the other totals on the summary page.
            this.Text85.TextFormat = new Stimulsoft.Report.Components.TextFormats.StiNumberFormatService(1, ",", 0, ".", 3, true, false, " ");
            this.Text85.TextOptions = new Stimulsoft.Base.Drawing.StiTextOptions(false, false, false, 0f, System.Drawing.Text.HotkeyPrefix.None, System.Drawing.StringTrimming.None);
            // 
            // FooterBand2
            // 
            this.FooterBand2.Interaction = null;
            // 
            // Resumen
            // 
            this.Resumen.ExcelSheetValue = null;
            this.Resumen.Interaction = null;
            // Resumen has half-unit margins on all four sides. Changing them shifts where its
            // columns sit relative to the Principal page.
            this.Resumen.Margins = new Stimulsoft.Report.Components.StiMargins(0.5, 0.5, 0.5, 0.5);
            // The watermark object is created here and attached to the page further down, where
            // the Resumen page is wired. Creating it after attaching would leave the page pointing
            // at null.
            this.Resumen_Watermark = new Stimulsoft.Report.Components.StiWatermark();
            this.Resumen_Watermark.Font = new System.Drawing.Font("Arial", 100F);
            this.Resumen_Watermark.Image = null;
            // An alpha of 50 out of 255 makes the black watermark text mostly transparent, so the
            // data printed over it stays readable.
            this.Resumen_Watermark.TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int)(((byte)(50)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0))))));

            // One printer settings object is created and shared through the report's
            // PrinterSettings property, so changes made through either reference affect the same
            // settings.
            this.Report_PrinterSettings = new Stimulsoft.Report.Print.StiPrinterSettings();
            this.PrinterSettings = this.Report_PrinterSettings;
            // 
            // Principal
            // 
            this.Principal.Report = this;
            // Each child gets both Page and Parent. Page is always the owning page, while Parent
            // is the band the text box sits in. A text box moved to another band needs both
            // updated, or it renders on the wrong band.
            this.Principal.Watermark = this.Principal_Watermark;
            this.PageHeaderBand1.Page = this.Principal;
            this.PageHeaderBand1.Parent = this.Principal;
            this.Text5.Page = this.Principal;
            this.Text5.Parent = this.PageHeaderBand1;
            this.Text1.Page = this.Principal;
            this.Text1.Parent = this.PageHeaderBand1;
            this.Text22.Page = this.Principal;
            this.Text22.Parent = this.PageHeaderBand1;
            this.Text23.Page = this.Principal;
            this.Text23.Parent = this.PageHeaderBand1;
            this.Text29.Page = this.Principal;
            this.Text29.Parent = this.PageHeaderBand1;
            this.Text27.Page = this.Principal;
            this.Text27.Parent = this.PageHeaderBand1;
            this.Text17.Page = this.Principal;
            this.Text17.Parent = this.PageHeaderBand1;
            this.PageFooterBand1.Page = this.Principal;
            this.PageFooterBand1.Parent = this.Principal;
            this.Text36.Page = this.Principal;
            this.Text36.Parent = this.PageFooterBand1;
            this.Text26.Page = this.Principal;
            this.Text26.Parent = this.PageFooterBand1;
            this.GroupHeaderBand1.Page = this.Principal;
            this.GroupHeaderBand1.Parent = this.Principal;
            this.Text24.Page = this.Principal;
            this.Text24.Parent = this.GroupHeaderBand1;
            this.HeaderBand1.Page = this.Principal;
            this.HeaderBand1.Parent = this.Principal;
            // Text11 and Text6 are the only header cells with an Interaction object. The other
            // components were given a null Interaction where they were configured.
            this.Text11.Interaction = this.Text11_Interaction;
            this.Text11.Page = this.Principal;
            this.Text11.Parent = this.HeaderBand1;
            this.Text4.Page = this.Principal;
            this.Text4.Parent = this.HeaderBand1;
            this.Text7.Page = this.Principal;
            this.Text7.Parent = this.HeaderBand1;
            this.Text2.Page = this.Principal;
            this.Text2.Parent = this.HeaderBand1;
            this.Text3.Page = this.Principal;
            this.Text3.Parent = this.HeaderBand1;
            this.Text8.Page = this.Principal;
            this.Text8.Parent = this.HeaderBand1;
            this.Text13.Page = this.Principal;
            this.Text13.Parent = this.HeaderBand1;
            this.Text28.Page = this.Principal;
            this.Text28.Parent = this.HeaderBand1;
            this.Text48.Page = this.Principal;
            this.Text48.Parent = this.HeaderBand1;
            this.Text19.Page = this.Principal;
            this.Text19.Parent = this.HeaderBand1;
            this.Text25.Page = this.Principal;
            this.Text25.Parent = this.HeaderBand1;
            this.Text32.Page = this.Principal;
            this.Text32.Parent = this.HeaderBand1;
            this.Text37.Page = this.Principal;
            this.Text37.Parent = this.HeaderBand1;
            this.Text6.Interaction = this.Text6_Interaction;
            this.Text6.Page = this.Principal;
            this.Text6.Parent = this.HeaderBand1;
            // The data band for the detail rows is named Datasp_venLibro_Venta, yet its columns
            // come from the sp_conLibro_Venta source registered further down. Renaming either one
            // must keep the band's data source binding in step.
            this.Datasp_venLibro_Venta.Page = this.Principal;
            this.Datasp_venLibro_Venta.Parent = this.Principal;
            this.Text52.Page = this.Principal;
            this.Text52.Parent = this.Datasp_venLibro_Venta;
            this.Text54.Page = this.Principal;
            this.Text54.Parent = this.Datasp_venLibro_Venta;
            this.Text55.Page = this.Principal;
            this.Text55.Parent = this.Datasp_venLibro_Venta;
            this.Text56.Page = this.Principal;
            this.Text56.Parent = this.Datasp_venLibro_Venta;
            this.Text58.Page = this.Principal;
            this.Text58.Parent = this.Datasp_venLibro_Venta;
            this.Text50.Page = this.Principal;
            this.Text50.Parent = this.Datasp_venLibro_Venta;
            this.Text51.Page = this.Principal;
            this.Text51.Parent = this.Datasp_venLibro_Venta;
            this.Text67.Page = this.Principal;
            this.Text67.Parent = this.Datasp_venLibro_Venta;
            this.Text10.Page = this.Principal;
            this.Text10.Parent = this.Datasp_venLibro_Venta;
            this.Text38.Page = this.Principal;
            this.Text38.Parent = this.Datasp_venLibro_Venta;
            this.Text43.Page = this.Principal;
            this.Text43.Parent = this.Datasp_venLibro_Venta;
            this.Text47.Page = this.Principal;
            this.Text47.Parent = this.Datasp_venLibro_Venta;
            this.Text49.Page = this.Principal;
            this.Text49.Parent = this.Datasp_venLibro_Venta;
            this.Text14.Page = this.Principal;
            this.Text14.Parent = this.Datasp_venLibro_Venta;
            this.GroupFooterBand1.Page = this.Principal;
            this.GroupFooterBand1.Parent = this.Principal;
            this.Text79.Page = this.Principal;
            this.Text79.Parent = this.GroupFooterBand1;
            this.Text34.Page = this.Principal;
            this.Text34.Parent = this.GroupFooterBand1;
            this.Text65.Page = this.Principal;
            this.Text65.Parent = this.GroupFooterBand1;
            this.Text66.Page = this.Principal;
            this.Text66.Parent = this.GroupFooterBand1;
            this.Text68.Page = this.Principal;
            this.Text68.Parent = this.GroupFooterBand1;
            this.Text69.Page = this.Principal;
            this.Text69.Parent = this.GroupFooterBand1;
            this.Text70.Page = this.Principal;
            this.Text70.Parent = this.GroupFooterBand1;
            this.Text71.Page = this.Principal;
            this.Text71.Parent = this.GroupFooterBand1;
            this.Text72.Page = this.Principal;
            this.Text72.Parent = this.GroupFooterBand1;
            // 
            // Resumen
            // 
            this.Resumen.Report = this;
            // This links the watermark object built above. Principal_Watermark is linked the same
            // way, but it is configured outside this method.
            this.Resumen.Watermark = this.Resumen_Watermark;
            this.PageHeaderBand2.Page = this.Resumen;
            this.PageHeaderBand2.Parent = this.Resumen;
            this.Text21.Page = this.Resumen;
            this.Text21.Parent = this.PageHeaderBand2;
            this.Text41.Page = this.Resumen;
            this.Text41.Parent = this.PageHeaderBand2;
            this.Text44.Page = this.Resumen;
            this.Text44.Parent = this.PageHeaderBand2;
            this.Text15.Page = this.Resumen;
            this.Text15.Parent = this.PageHeaderBand2;
            this.Text40.Page = this.Resumen;
            this.Text40.Parent = this.PageHeaderBand2;
            this.Text46.Page = this.Resumen;
            this.Text46.Parent = this.PageHeaderBand2;
            this.Text53.Page = this.Resumen;
            this.Text53.Parent = this.PageHeaderBand2;
            this.Text57.Page = this.Resumen;
            this.Text57.Parent = this.PageHeaderBand2;
            this.Text59.Page = this.Resumen;
            this.Text59.Parent = this.PageHeaderBand2;
            this.Text61.Page = this.Resumen;
            this.Text61.Parent = this.PageHeaderBand2;
            this.Text42.Page = this.Resumen;
            this.Text42.Parent = this.PageHeaderBand2;
            this.Text16.Page = this.Resumen;
            this.Text16.Parent = this.PageHeaderBand2;
            this.Text18.Page = this.Resumen;
            this.Text18.Parent = this.PageHeaderBand2;
            this.Text74.Page = this.Resumen;
            this.Text74.Parent = this.PageHeaderBand2;
            this.Text86.Page = this.Resumen;
            this.Text86.Parent = this.PageHeaderBand2;
            this.Text87.Page = this.Resumen;
            this.Text87.Parent = this.PageHeaderBand2;
            this.Text88.Page = this.Resumen;
            this.Text88.Parent = this.PageHeaderBand2;
            this.Text89.Page = this.Resumen;
            this.Text89.Parent = this.PageHeaderBand2;
            this.PageFooterBand2.Page = this.Resumen;
            this.PageFooterBand2.Parent = this.Resumen;
            this.Text9.Page = this.Resumen;
            this.Text9.Parent = this.PageFooterBand2;
            this.Text12.Page = this.Resumen;
            this.Text12.Parent = this.PageFooterBand2;
            this.GroupHeaderBand2.Page = this.Resumen;
            this.GroupHeaderBand2.Parent = this.Resumen;
            this.DataBand1.Page = this.Resumen;
            this.DataBand1.Parent = this.Resumen;
            this.GroupFooterBand2.Page = this.Resumen;
            this.GroupFooterBand2.Parent = this.Resumen;
            this.Text35.Page = this.Resumen;
            this.Text35.Parent = this.GroupFooterBand2;
            this.Text39.Page = this.Resumen;
            this.Text39.Parent = this.GroupFooterBand2;
            this.Text45.Page = this.Resumen;
            this.Text45.Parent = this.GroupFooterBand2;
            this.Text30.Page = this.Resumen;
            this.Text30.Parent = this.GroupFooterBand2;
            this.Text31.Page = this.Resumen;
            this.Text31.Parent = this.GroupFooterBand2;
            this.Text33.Page = this.Resumen;
            this.Text33.Parent = this.GroupFooterBand2;
            this.Text60.Page = this.Resumen;
            this.Text60.Parent = this.GroupFooterBand2;
            this.Text62.Page = this.Resumen;
            this.Text62.Parent = this.GroupFooterBand2;
            this.Text63.Page = this.Resumen;
            this.Text63.Parent = this.GroupFooterBand2;
            this.Text64.Page = this.Resumen;
            this.Text64.Parent = this.GroupFooterBand2;
            this.FooterBand2.Page = this.Resumen;
            this.FooterBand2.Parent = this.Resumen;
            this.Text75.Page = this.Resumen;
            this.Text75.Parent = this.FooterBand2;
            this.Text76.Page = this.Resumen;
            this.Text76.Parent = this.FooterBand2;
            this.Text77.Page = this.Resumen;
            this.Text77.Parent = this.FooterBand2;
            this.Text78.Page = this.Resumen;
            this.Text78.Parent = this.FooterBand2;
            this.Text80.Page = this.Resumen;
            this.Text80.Parent = this.FooterBand2;
            this.Text81.Page = this.Resumen;
            this.Text81.Parent = this.FooterBand2;
            this.Text82.Page = this.Resumen;
            this.Text82.Parent = this.FooterBand2;
            this.Text83.Page = this.Resumen;
            this.Text83.Parent = this.FooterBand2;
            this.Text84.Page = this.Resumen;
            this.Text84.Parent = this.FooterBand2;
            this.Text85.Page = this.Resumen;
            this.Text85.Parent = this.FooterBand2;
            
            
            
            
            
            
            
            
            
            
            
            
            // Rendering handlers are attached only after every band and text has been given its
            // page and parent, so the handlers see a fully wired layout when rendering starts.
            // GroupHeaderBand1, GroupHeaderBand2 and DataBand1 each get a BeginRender, EndRender
            // and Rendering handler, and all nine handler methods must exist on this class or
            // construction fails.
            this.GroupHeaderBand1.BeginRender += new System.EventHandler(this.GroupHeaderBand1__BeginRender);
            this.GroupHeaderBand2.BeginRender += new System.EventHandler(this.GroupHeaderBand2__BeginRender);
            this.DataBand1.BeginRender += new System.EventHandler(this.DataBand1__BeginRender);
            this.GroupHeaderBand1.EndRender += new System.EventHandler(this.GroupHeaderBand1__EndRender);
            this.GroupHeaderBand2.EndRender += new System.EventHandler(this.GroupHeaderBand2__EndRender);
            this.DataBand1.EndRender += new System.EventHandler(this.DataBand1__EndRender);
            this.GroupHeaderBand1.Rendering += new System.EventHandler(this.GroupHeaderBand1__Rendering);
            this.GroupHeaderBand2.Rendering += new System.EventHandler(this.GroupHeaderBand2__Rendering);
            this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            // The report-level EndRender handler runs once after both pages are built, so it sees
            // the final totals of the detail and summary pages.
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            // The position of each entry in this array ties it to its aggregate, so keep each
            // entry next to the text box that shows it. Text34 to Text72 are the per-group sums on
            // the detail page. Text35 to Text64, including the Text31 count, belong to the summary
            // group footer. Text75 to Text85 are the summary grand footer. Adding a total field
            // without registering its aggregate here leaves that total unaccumulated.
            this.AggregateFunctions = new object[] {
            this.Text34_Sum,
            this.Text65_Sum,
            this.Text66_Sum,
            this.Text68_Sum,
            this.Text69_Sum,
            this.Text70_Sum,
            this.Text71_Sum,
            this.Text72_Sum,
            this.Text35_Sum,
            this.Text39_Sum,
            this.Text45_Sum,
            this.Text31_Count,
            this.Text33_Sum,
            this.Text60_Sum,
            this.Text62_Sum,
            this.Text63_Sum,
            this.Text64_Sum,
            this.Text75_Sum,
            this.Text76_Sum,
            this.Text77_Sum,
            this.Text78_Sum,
            this.Text80_Sum,
            this.Text81_Sum,
            this.Text82_Sum,
            this.Text83_Sum,
            this.Text85_Count};            
            // 
            // this.PageHeaderBand1
            //             
            this.PageHeaderBand1.Components.Clear();        
            // Each band's collection is cleared before AddRange, so running this method more than
            // once does not duplicate its children. The same pattern holds for every band below.
            this.PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text5,
            this.Text1,
            this.Text22,
            this.Text23,
            this.Text29,
            this.Text27,
            this.Text17});
            // 
            // this.PageFooterBand1
            //             
            this.PageFooterBand1.Components.Clear();        
            this.PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text36,
            this.Text26});
            // 
            // this.GroupHeaderBand1
            //             
            this.GroupHeaderBand1.Components.Clear();        
            this.GroupHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text24});
            // 
            // this.HeaderBand1
            //             
            this.HeaderBand1.Components.Clear();        
            this.HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text11,
            this.Text4,
            this.Text7,
            this.Text2,
            this.Text3,
            this.Text8,
            this.Text13,
            this.Text28,
            this.Text48,
            this.Text19,
            this.Text25,
            this.Text32,
            this.Text37,
            this.Text6});
            // 
            // this.Datasp_venLibro_Venta
            //             
            this.Datasp_venLibro_Venta.Components.Clear();        
            this.Datasp_venLibro_Venta.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text52,
            this.Text54,
            this.Text55,
            this.Text56,
            this.Text58,
            this.Text50,
            this.Text51,
            this.Text67,
            this.Text10,
            this.Text38,
            this.Text43,
            this.Text47,
            this.Text49,
            this.Text14});
            // 
            // this.GroupFooterBand1
            //             
            this.GroupFooterBand1.Components.Clear();        
            this.GroupFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text79,
            this.Text34,
            this.Text65,
            this.Text66,
            this.Text68,
            this.Text69,
            this.Text70,
            this.Text71,
            this.Text72});
                    
            // 
            // this.Principal
            //             
            this.Principal.Components.Clear();        
            // Bands are listed in Principal's component collection in this order: page header,
            // page footer, group header, column header, data, group footer. The column header
            // (HeaderBand1) comes after the group header, so column titles repeat under each
            // document-type heading. The group footer follows the data band and closes each group
            // with its subtotals.
            this.Principal.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.PageHeaderBand1,
            this.PageFooterBand1,
            this.GroupHeaderBand1,
            this.HeaderBand1,
            this.Datasp_venLibro_Venta,
            this.GroupFooterBand1});
            // 
            // this.PageHeaderBand2
            //             
            this.PageHeaderBand2.Components.Clear();        
            this.PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text21,
            this.Text41,
            this.Text44,
            this.Text15,
            this.Text40,
            this.Text46,
            this.Text53,
            this.Text57,
            this.Text59,
            this.Text61,
            this.Text42,
            this.Text16,
            this.Text18,
            this.Text74,
            this.Text86,
            this.Text87,
            this.Text88,
            this.Text89});
            // 
            // this.PageFooterBand2
            //             
            this.PageFooterBand2.Components.Clear();        
            this.PageFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text9,
            this.Text12});
            // 
            // this.GroupFooterBand2
            //             
            this.GroupFooterBand2.Components.Clear();        
            this.GroupFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text35,
            this.Text39,
            this.Text45,
            this.Text30,
            this.Text31,
            this.Text33,
            this.Text60,
            this.Text62,
            this.Text63,
            this.Text64});
            // 
            // this.FooterBand2
            //             
            this.FooterBand2.Components.Clear();        
            this.FooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text75,
            this.Text76,
            this.Text77,
            this.Text78,
            this.Text80,
            this.Text81,
            this.Text82,
            this.Text83,
            this.Text84,
            this.Text85});
                    
            // 
            // this.Resumen
            //             
            this.Resumen.Components.Clear();        
            // The Resumen page mirrors the detail layout, but FooterBand2 comes last. It therefore
            // renders once after every group and carries the grand totals rather than per-group
            // ones.
            this.Resumen.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.PageHeaderBand2,
            this.PageFooterBand2,
            this.GroupHeaderBand2,
            this.DataBand1,
            this.GroupFooterBand2,
            this.FooterBand2});            
            // 
            // ReportPages
            // 
            this.Pages.Clear();
            // Page order sets output order, so the detailed Principal page always prints before
            // the Resumen summary page. Reordering this array swaps them in the rendered document.
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
            this.Principal,
            this.Resumen});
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
            // A data source has to be in DataSources before its bands and text expressions can
            // resolve it. Each source below follows the same add-after-columns order.
            this.DataSources.Add(this.sp_Registro_Sel);
            // 
            // DatosUnidadIni
            // 
            this.DatosUnidadIni.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.DataSources.Add(this.DatosUnidadIni);
            // 
            // DatosUnidadFin
            // 
            this.DatosUnidadFin.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.DataSources.Add(this.DatosUnidadFin);
            // 
            // venUnidad
            // 
            this.venUnidad.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idUniNeg", "idUniNeg", "idUniNeg", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("descripcion", "descripcion", "descripcion", typeof(string))});
            this.DataSources.Add(this.venUnidad);
            // 
            // priSucursales
            // 
            this.priSucursales.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codsuc", "codsuc", "codsuc", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nomsuc", "nomsuc", "nomsuc", typeof(string))});
            this.DataSources.Add(this.priSucursales);
            // 
            // DatosSucursal
            // 
            this.DatosSucursal.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codsuc", "codsuc", "codsuc", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nomsuc", "nomsuc", "nomsuc", typeof(string))});
            this.DataSources.Add(this.DatosSucursal);
            // 
            // sp_conLibro_Venta
            // 
            this.sp_conLibro_Venta.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_documento", "tipo_documento", "tipo_documento", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("alias_doc", "alias_doc", "alias_doc", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nomdoc", "nomdoc", "nomdoc", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("libro", "libro", "libro", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("num_documento", "num_documento", "num_documento", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_ing", "fecha_ing", "fecha_ing", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rutcte", "rutcte", "rutcte", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("digcte", "digcte", "digcte", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nomcte", "nomcte", "nomcte", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Neto", "Neto", "Neto", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Exento", "Exento", "Exento", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Subtotal", "Subtotal", "Subtotal", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Iva", "Iva", "Iva", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Total", "Total", "Total", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("monto_adicional", "monto_adicional", "monto_adicional", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("monto_adicional1", "monto_adicional1", "monto_adicional1", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("imp_especifico", "imp_especifico", "imp_especifico", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("iva_ret", "iva_ret", "iva_ret", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("iva_rec", "iva_rec", "iva_rec", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("correlativo", "correlativo", "correlativo", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("sinderechocredito", "sinderechocredito", "sinderechocredito", typeof(string))});
            // The stored procedure takes a date range (@fechai to @fechaf) and a business-unit
            // range (@codunidesde to @codunihasta). All four must be supplied before the source
            // connects, or the procedure call fails.
            this.sp_conLibro_Venta.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fechai", 31, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fechaf", 31, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@codunidesde", 8, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@codunihasta", 8, 0)});
            this.DataSources.Add(this.sp_conLibro_Venta);
            // The type is set after the source is added to DataSources, and it marks the source as
            // a stored-procedure call rather than a plain query text. The command itself is built
            // in the Connecting handler attached below.
            this.sp_conLibro_Venta.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // 
            // mese
            // 
            this.mese.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idmes", "idmes", "idmes", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(string))});
            this.DataSources.Add(this.mese);
            // 
            // periodos
            // 
            this.periodos.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int))});
            this.DataSources.Add(this.periodos);
            // 
            // DatabasePELDAREX
            // 
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("CONECCIONAPRIXUS", "CONECCIONAPRIXUS", "Initial Catalog=CONTA_DB;Integrated Security=False;Data So" +
                        "urce=sqlserver.example,49660;Persist Security Info=True", false));
            // 
            // sp_Registro_Sel
            // 
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            // 
            // DatosUnidadIni
            // 
            this.DatosUnidadIni.Connecting += new System.EventHandler(this.GetDatosUnidadIni_SqlCommand);
            // 
            // DatosUnidadFin
            // 
            this.DatosUnidadFin.Connecting += new System.EventHandler(this.GetDatosUnidadFin_SqlCommand);
            // 
            // venUnidad
            // 
            this.venUnidad.Connecting += new System.EventHandler(this.GetvenUnidad_SqlCommand);
            // 
            // priSucursales
            // 
            this.priSucursales.Connecting += new System.EventHandler(this.GetpriSucursales_SqlCommand);
            // 
            // DatosSucursal
            // 
            this.DatosSucursal.Connecting += new System.EventHandler(this.GetDatosSucursal_SqlCommand);
            // 
            // sp_conLibro_Venta
            // 
            this.sp_conLibro_Venta.Connecting += new System.EventHandler(this.Getsp_conLibro_Venta_SqlCommand);
            // 
            // mese
            // 
            this.mese.Connecting += new System.EventHandler(this.Getmese_SqlCommand);
            // 
            // periodos
            // 
            this.periodos.Connecting += new System.EventHandler(this.Getperiodos_SqlCommand);
        }
	    #endregion
		}
	#endregion
}
