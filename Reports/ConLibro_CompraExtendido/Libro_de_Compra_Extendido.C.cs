using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;
using System;
using System.Drawing.Printing;

namespace Reports
{
    /// <summary>
    /// Сlass of the Stimulsoft report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        public DateTime FECINI;
        public DateTime FECFIN;
        public int Sucursales;
        public int UnidadIni;
        public int UnidadFin;
        public string RutEmpresa;
        public int Coddoc;
        /// <summary>
        /// Selects the month name in both page headers; only 1 to 12 produce a name.
        /// </summary>
        public long mes;
        /// <summary>
        /// Printed as a plain number in both page headers.
        /// </summary>
        public long periodo;
        /// <summary>
        /// Used as the tax ID column title on the detail page.
        /// </summary>
        public string identificadorEmp;
        /// <summary>
        /// Used as the tax column title on both pages.
        /// </summary>
        public string nombreImpuesto;
        public StiPage Principal;
        public StiPageHeaderBand PageHeaderBand1;
        public StiText Text5;
        public StiText Text1;
        public StiText Text22;
        public StiText Text23;
        public StiText Text29;
        public StiText Text27;
        public StiText Text17;
        public StiPageFooterBand PageFooterBand1;
        public StiText Text36;
        public StiText Text26;
        public StiGroupHeaderBand GroupHeaderBand1;
        public StiText Text24;
        public StiHeaderBand HeaderBand1;
        public StiText Text11;
        public StiInteraction Text11_Interaction;
        public StiText Text4;
        public StiText Text7;
        public StiText Text2;
        public StiText Text3;
        public StiText Text8;
        public StiText Text13;
        public StiText Text28;
        public StiText Text48;
        public StiText Text19;
        public StiText Text25;
        public StiText Text32;
        public StiText Text37;
        public StiText Text6;
        public StiInteraction Text6_Interaction;
        public StiDataBand Datasp_venLibro_Venta;
        public StiText Text52;
        public StiText Text54;
        public StiText Text55;
        public StiText Text56;
        public StiText Text58;
        public StiText Text50;
        public StiText Text51;
        public StiText Text67;
        public StiText Text10;
        public StiText Text38;
        public StiText Text43;
        public StiText Text47;
        public StiText Text49;
        public StiText Text14;
        public StiGroupFooterBand GroupFooterBand1;
        public StiText Text79;
        /// <summary>
        /// Text34 shows the GroupHeaderBand1 total of Neto. Text34_Sum holds the running sum
        /// between the reset in BeginRender and the binding in EndRender.
        /// </summary>
        public StiText Text34;
        public StiSumDecimalFunctionService Text34_Sum;
        public StiText Text65;
        public StiSumDecimalFunctionService Text65_Sum;
        public StiText Text66;
        public StiSumDecimalFunctionService Text66_Sum;
        public StiText Text68;
        public StiSumDecimalFunctionService Text68_Sum;
        public StiText Text69;
        public StiSumDecimalFunctionService Text69_Sum;
        public StiText Text70;
        public StiSumDecimalFunctionService Text70_Sum;
        public StiText Text71;
        public StiSumDecimalFunctionService Text71_Sum;
        public StiText Text72;
        public StiSumDecimalFunctionService Text72_Sum;
        public StiWatermark Principal_Watermark;
        public StiPage Resumen;
        public StiPageHeaderBand PageHeaderBand2;
        public StiText Text21;
        public StiText Text41;
        public StiText Text44;
        public StiText Text15;
        public StiText Text40;
        public StiText Text46;
        public StiText Text53;
        public StiText Text57;
        public StiText Text59;
        public StiText Text61;
        public StiText Text42;
        public StiText Text16;
        public StiText Text18;
        public StiText Text74;
        public StiText Text86;
        public StiText Text87;
        public StiText Text88;
        public StiText Text89;
        public StiPageFooterBand PageFooterBand2;
        public StiText Text9;
        public StiText Text12;
        public StiGroupHeaderBand GroupHeaderBand2;
        public StiDataBand DataBand1;
        public StiGroupFooterBand GroupFooterBand2;
        public StiText Text35;
        public StiSumDecimalFunctionService Text35_Sum;
        public StiText Text39;
        public StiSumDecimalFunctionService Text39_Sum;
        public StiText Text45;
        public StiSumDecimalFunctionService Text45_Sum;
        public StiText Text30;
        public StiText Text31;
        public StiCountFunctionService Text31_Count;
        public StiText Text33;
        public StiSumDecimalFunctionService Text33_Sum;
        public StiText Text60;
        public StiSumDecimalFunctionService Text60_Sum;
        public StiText Text62;
        public StiSumDecimalFunctionService Text62_Sum;
        public StiText Text63;
        public StiSumDecimalFunctionService Text63_Sum;
        public StiText Text64;
        public StiSumDecimalFunctionService Text64_Sum;
        public StiFooterBand FooterBand2;
        public StiText Text75;
        public StiSumDecimalFunctionService Text75_Sum;
        public StiText Text76;
        public StiSumDecimalFunctionService Text76_Sum;
        public StiText Text77;
        public StiSumDecimalFunctionService Text77_Sum;
        public StiText Text78;
        public StiSumDecimalFunctionService Text78_Sum;
        public StiText Text80;
        public StiSumDecimalFunctionService Text80_Sum;
        public StiText Text81;
        public StiSumDecimalFunctionService Text81_Sum;
        public StiText Text82;
        public StiSumDecimalFunctionService Text82_Sum;
        public StiText Text83;
        public StiSumDecimalFunctionService Text83_Sum;
        public StiText Text84;
        public StiText Text85;
        public StiCountFunctionService Text85_Count;
        public StiWatermark Resumen_Watermark;
        public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;
        public sp_Registro_SelDataSource sp_Registro_Sel;
        public DatosUnidadIniDataSource DatosUnidadIni;
        public DatosUnidadFinDataSource DatosUnidadFin;
        public venUnidadDataSource venUnidad;
        public priSucursalesDataSource priSucursales;
        public DatosSucursalDataSource DatosSucursal;
        /// <summary>
        /// Feeds both the detail page and the summary page, so the per-type totals on both pages
        /// come from the same rows.
        /// </summary>
        public sp_conLibro_VentaDataSource sp_conLibro_Venta;
        public meseDataSource mese;
        public periodosDataSource periodos;

        public Report()
        {
            // Creates the pages, bands, components and data sources declared as fields above. It
            // must run before any of them is used.
            this.InitializeComponent();
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The verbatim literal ends with a line break, and that break is part of the printed
            // value. The same holds for the other multi-line literals in this class.
            e.Value = @"Libro de Compras Extendido
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Read from the current row of sp_Registro_Sel each time the page header renders.
            e.Value = this.ToString(sender, this.sp_Registro_Sel.nombre_fantasia, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Periodo:
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // periodo is printed as a plain number, with no format applied.
            e.Value = this.ToString(sender, this.periodo, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text29.TextFormat.Format(this.CheckExcelValue(sender, "Mes:"));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Maps the month number to its Spanish name. Only 1 to 12 match a branch; any other
            // value of mes matches none, so no month name is printed.
            e.Value = this.Text27.TextFormat.Format(this.CheckExcelValue(sender, StiFunctionsProgrammingShortcut.Switch(this.mes == 1, "ENERO", this.mes == 2, "FEBRERO", this.mes == 3, "MARZO", this.mes == 4, "ABRIL", this.mes == 5, "MAYO", this.mes == 6, "JUNIO", this.mes == 7, "JULIO", this.mes == 8, "AGOSTO", this.mes == 9, "SEPTIEMBRE", this.mes == 10, "OCTUBRE", this.mes == 11, "NOVIEMBRE", this.mes == 12, "DICIEMBRE")));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The unit name comes from DatosUnidadIni; UnidadFin plays no part in this heading.
            e.Value = this.Text17.TextFormat.Format(this.CheckExcelValue(sender, "Unidad Negocio: " + this.DatosUnidadIni.descripcion));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Time is the engine's clock when this text is rendered, not a value taken from the
            // data.
            e.Value = this.Text36.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // PageNofM needs the final page count, which exists only after every page is laid out.
            // The value is therefore deferred as a placeholder and supplied by
            // Text26_GetValue_End.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text26_GetValue_End(StiComponent sender)
        {
            // Called in the deferred pass, when the total page count is known.
            return this.ToString(sender, this.PageNofM, true);
        }

        /// <summary>
        /// Event is working when value is needed.
        /// </summary>
        public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // This is the group key for the detail page. A new group header, with its own column
            // titles and footer totals, starts each time nomdoc changes from one row to the next.
            // Each document type therefore forms a single group only while its rows are adjacent
            // in sp_conLibro_Venta.
            e.Value = this.sp_conLibro_Venta.nomdoc;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conLibro_Venta.nomdoc, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Razon Social";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"N° Doc
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Adicional";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"No Recuperado
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Retencion
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Especificos
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The column title comes from identificadorEmp, so the caller chooses the label for
            // the tax ID column.
            e.Value = this.ToString(sender, this.identificadorEmp, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "T.Doc.";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Exento";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The tax column title is nombreImpuesto. Text41 on the summary page reads the same
            // field, so both headings match.
            e.Value = this.ToString(sender, this.nombreImpuesto, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Total";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Neto";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"N° Corr.
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conLibro_Venta.num_documento, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conLibro_Venta.nomcte, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The amount passes through CheckExcelValue before Text55's format is applied. Every
            // formatted amount cell in this class uses the same order.
            e.Value = this.Text55.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Venta.iva_ret));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text56.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Venta.imp_especifico));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // fecha_ing is shown using the date format configured on Text58.
            e.Value = this.Text58.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Venta.fecha_ing));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text50.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Venta.iva_rec));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text51.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Venta.Total));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The tax ID is printed as number and check digit joined by a hyphen. For example,
            // rutcte 12345678 and digcte 9 give "12345678-9".
            e.Value = this.ToString(sender, this.sp_conLibro_Venta.rutcte, true) + "-" + this.ToString(sender, this.sp_conLibro_Venta.digcte, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conLibro_Venta.alias_doc, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text38.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Venta.Exento));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text43.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Venta.Neto));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text47.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Venta.Iva));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text49.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Venta.monto_adicional));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conLibro_Venta.correlativo, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Total:";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The text holds a placeholder that stays on the rendered page and is filled in later
            // by Text34_GetValue_End, once the sum over the rows of the enclosing group is
            // complete. Setting StoreToPrinted keeps the placeholder for that second pass, so
            // without it the total stays unresolved.
            e.Value = "#%#{Sum(sp_conLibro_Venta.Neto)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text34_GetValue_End(StiComponent sender)
        {
            // Runs in the deferred pass, after the group has been rendered. The aggregate is
            // converted to decimal and then unboxed, so the cast relies on ChangeType returning a
            // decimal. Text34's own format then decides rounding and separators.
            return this.Text34.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text34_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This sum and the ones below follow the same two-step pattern as Text34: a stored
            // placeholder here and the formatted value in the matching _GetValue_End method.
            e.Value = "#%#{Sum(sp_conLibro_Venta.Iva)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text65_GetValue_End(StiComponent sender)
        {
            return this.Text65.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text65_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.Total)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text66_GetValue_End(StiComponent sender)
        {
            return this.Text66.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text66_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text68__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.Exento)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text68_GetValue_End(StiComponent sender)
        {
            return this.Text68.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text68_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text69__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.monto_adicional)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text69_GetValue_End(StiComponent sender)
        {
            return this.Text69.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text69_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.iva_ret)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text70_GetValue_End(StiComponent sender)
        {
            return this.Text70.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text70_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.imp_especifico)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text71_GetValue_End(StiComponent sender)
        {
            return this.Text71.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text71_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.iva_rec)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text72_GetValue_End(StiComponent sender)
        {
            return this.Text72.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text72_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "CUADRO DE RESUMEN";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.nombreImpuesto, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Neto";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The leading spaces are part of the value and indent the title inside its cell.
            e.Value = "      Descripcion Documento";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Exento";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Adicional";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "No Recuperado";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Retencion
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Especificos
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Cant. Documentos
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Total
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Libro de Compras Extendido
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_Registro_Sel.nombre_fantasia, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = @"Periodo:
";
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.periodo, true);
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text87.TextFormat.Format(this.CheckExcelValue(sender, "Mes:"));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same mapping as Text27. Both must change together so the two page headers agree.
            e.Value = this.Text88.TextFormat.Format(this.CheckExcelValue(sender, StiFunctionsProgrammingShortcut.Switch(this.mes == 1, "ENERO", this.mes == 2, "FEBRERO", this.mes == 3, "MARZO", this.mes == 4, "ABRIL", this.mes == 5, "MAYO", this.mes == 6, "JUNIO", this.mes == 7, "JULIO", this.mes == 8, "AGOSTO", this.mes == 9, "SEPTIEMBRE", this.mes == 10, "OCTUBRE", this.mes == 11, "NOVIEMBRE", this.mes == 12, "DICIEMBRE")));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same heading as Text17, repeated on the summary page header.
            e.Value = this.Text89.TextFormat.Format(this.CheckExcelValue(sender, "Unidad Negocio: " + this.DatosUnidadIni.descripcion));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same clock value as Text36, for the summary page footer.
            e.Value = this.Text9.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text12_GetValue_End(StiComponent sender)
        {
            // Deferred like Text26_GetValue_End, so the summary page also shows the final page
            // count.
            return this.ToString(sender, this.PageNofM, true);
        }

        /// <summary>
        /// Event is working when value is needed.
        /// </summary>
        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Uses the same key as GroupHeaderBand1, so the summary page yields one line per
            // document type, matching the groups on the detail page.
            e.Value = this.sp_conLibro_Venta.nomdoc;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text35__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same expression as Text34. The sum covers the rows of the summary's group, so here
            // it gives the figure for one document type on its summary line.
            e.Value = "#%#{Sum(sp_conLibro_Venta.Neto)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text35_GetValue_End(StiComponent sender)
        {
            // Deferred pass for Text35. The converted sum must be a decimal for the unboxing cast
            // to succeed.
            return this.Text35.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text35_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.Iva)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text39_GetValue_End(StiComponent sender)
        {
            return this.Text39.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text39_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.Total)}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public string Text45_GetValue_End(StiComponent sender)
        {
            return this.Text45.TextFormat.Format(this.CheckExcelValue(sender, (decimal)StiReport.ChangeType(this.Text45_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Event is working when text will be get a value.
        /// </summary>
        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Label of the summary line. It is read while the rows of one group are current, so it
            // shows that group's nomdoc.
            e.Value = this.ToString(sender, this.sp_conLibro_Venta.nomdoc, true);
        }

    }
}
