/*
 * Renders a two-page sales book ("Libro de Ventas") on Stimulsoft's StiReport. Public fields carry
 * the caller's parameters and data-source bindings, and each GetValue handler supplies one text
 * component's content as the engine reaches it. Rows of sp_conLibro_Venta are grouped by
 * tipo_documento twice: the first set of bands lists each document with per-group sums, and the
 * second set ("CUADRO DE RESUMEN") shows only per-group sums and counts plus grand totals.
 * Letterhead lines come from sp_Registro_Sel, switched on or off by membrete. Aggregates are
 * filled in two phases: a placeholder is stored while printing, and the matching _GetValue_End
 * method later supplies the finished value.
 */
using System;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Print;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {

        /// <summary>
        /// Parameters the caller assigns before rendering. Among the handlers here, FECINI and
        /// FECFIN fill the date range in both page headers. membrete chooses between the full
        /// letterhead and the single nombre_fantasia line. nombreImpuesto and identificadorEmp
        /// become column headings instead of fixed labels.
        /// </summary>
        public int UnidadIni;
        public DateTime FECINI;
        public DateTime FECFIN;
        public int Sucursales;
        public int UnidadFin;
        public string RutEmpresa;
        public int Coddoc;
        public string identificadorEmp;
        public string nombreImpuesto;
        public bool membrete;

        /// <summary>
        /// Source of the letterhead values: nombre_fantasia, empresa, rutemp and digemp, the
        /// address parts, giremp, and the representative's name and number. Every header handler
        /// reads the current record of this source.
        /// </summary>
        public Reports.Report.sp_Registro_SelDataSource sp_Registro_Sel;

        /// <summary>
        /// Its descripcion field is appended to "Unidad Negocio : " in both page headers.
        /// </summary>
        public Reports.Report.DatosUnidadIniDataSource DatosUnidadIni;

        public Reports.Report.DatosUnidadFinDataSource DatosUnidadFin;

        public Reports.Report.venUnidadDataSource venUnidad;

        public Reports.Report.priSucursalesDataSource priSucursales;

        public Reports.Report.DatosSucursalDataSource DatosSucursal;

        /// <summary>
        /// Main row source. Each record gives one document line (numero, nomcte, rutcte, digcte,
        /// alias_doc, fecha_ing, Exento, Neto, Iva, Total). Its tipo_documento and nomdoc drive the
        /// grouping and the group titles.
        /// </summary>
        public Reports.Report.sp_conLibro_VentaDataSource sp_conLibro_Venta;

        public StiPageHeaderBand PageHeaderBand1;
        public StiText Text5;
        public StiText Text22;
        public StiText Text23;
        public StiText Text29;
        public StiText Text27;
        public StiText Text1;
        public StiText Text6;
        public StiText Text201;
        public StiText Text202;
        public StiText Text203;
        public StiText Text204;
        public StiText Text209;
        public StiText Text210;
        public StiPageFooterBand PageFooterBand1;
        public StiText Text36;
        public StiText Text26;
        public StiGroupHeaderBand GroupHeaderBand1;
        public StiText Text24;
        public StiHeaderBand HeaderBand1;
        public StiText Text11;
        public StiText Text4;
        public StiText Text7;
        public StiText Text2;
        public StiText Text3;
        public StiText Text8;
        public StiText Text13;
        public StiText Text28;
        public StiText Text48;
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
        public StiGroupFooterBand GroupFooterBand1;
        public StiText Text78;
        /// <summary>
        /// Accumulator behind a group-footer sum. Text78_GetValue_End reads it once the group is
        /// complete, and GroupHeaderBand1__BeginRender calls Init on it so the sum restarts at each
        /// group. The same applies to Text34_Sum, Text71_Sum and Text72_Sum.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text78_Sum;
        public StiText Text79;
        public StiText Text34;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text34_Sum;
        public StiText Text71;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text71_Sum;
        public StiText Text72;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text72_Sum;
        public StiWatermark Principal_Watermark;
        public StiPage Principal;
        public StiPageHeaderBand PageHeaderBand2;
        public StiText Text32;
        public StiText Text60;
        public StiText Text21;
        public StiText Text41;
        public StiText Text42;
        public StiText Text44;
        public StiText Text46;
        public StiText Text15;
        public StiText Text40;
        public StiText Text14;
        public StiText Text16;
        public StiText Text17;
        public StiText Text18;
        public StiText Text20;
        public StiText Text205;
        public StiText Text206;
        public StiText Text207;
        public StiText Text208;
        public StiText Text211;
        public StiText Text212;
        public StiPageFooterBand PageFooterBand2;
        public StiText Text9;
        public StiText Text12;
        public StiGroupHeaderBand GroupHeaderBand2;
        public StiDataBand DataBand1;
        public StiGroupFooterBand GroupFooterBand2;
        public StiText Text35;
        /// <summary>
        /// Accumulators for the second set of group footers. Text35_GetValue_End,
        /// Text39_GetValue_End, Text45_GetValue_End and Text33_GetValue_End read them, and
        /// Text31_Count supplies the row count.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text35_Sum;
        public StiText Text39;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text39_Sum;
        public StiText Text45;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text45_Sum;
        public StiText Text30;
        public StiText Text31;
        public Stimulsoft.Report.Dictionary.StiCountFunctionService Text31_Count;
        public StiText Text33;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum;
        /// <summary>
        /// Footer band for the closing totals. Its sums and count are declared over DataBand1 as a
        /// whole, not over a single group.
        /// </summary>
        public StiFooterBand FooterBand2;
        public StiText Text49;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text49_Sum;
        public StiText Text53;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text53_Sum;
        public StiText Text43;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text43_Sum;
        public StiText Text47;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text47_Sum;
        public StiText Text84;
        public StiText Text85;
        public Stimulsoft.Report.Dictionary.StiCountFunctionService Text85_Count;
        public StiWatermark Resumen_Watermark;
        public StiPage Resumen;
        public StiPrinterSettings Report_PrinterSettings;



        /// <summary>
        /// InitializeComponent must run before any handler fires, because the handlers dereference
        /// fields such as Text29.TextFormat and Text78_Sum, which it is expected to populate.
        /// </summary>
        public Report() 
        {
            this.InitializeComponent();
        }

        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Libro de Ventas";
        }

        public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Desde ";
        }

        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Hasta";
        }

        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // FECINI is passed through CheckExcelValue and then formatted by the component's own
            // TextFormat. The date's display format therefore lives on Text29, not in this method.
            e.Value = this.Text29.TextFormat.Format(base.CheckExcelValue((object)sender, (object)this.FECINI));
        }

        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text27.TextFormat.Format(base.CheckExcelValue((object)sender, (object)this.FECFIN));
        }

        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The inverse of Text201 through Text210. With membrete false, this line shows
            // nombre_fantasia and those lines print empty. With membrete true, this line is empty
            // and the full company block appears instead.
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)"", (object)sp_Registro_Sel.nombre_fantasia), true);
        }

        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Concatenation happens before formatting. For example, descripcion "Norte" yields
            // "Unidad Negocio : Norte", which is then passed through CheckExcelValue and
            // Text6.TextFormat.
            e.Value = this.Text6.TextFormat.Format(base.CheckExcelValue((object)sender, (object)("Unidad Negocio : " + DatosUnidadIni.descripcion)));
        }

        public void Text201__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)sp_Registro_Sel.empresa, (object)""), true);
        }

        public void Text202__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // IIF is an ordinary method call, so both branch arguments are built before the test.
            // The RUT string is assembled even when membrete is false, which means sp_Registro_Sel
            // must be positioned on a record either way. With rutemp 12345678 and digemp "9", an
            // en-US culture gives "RUT: 12,345,678 - 9". The group separator follows the current
            // culture.
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)("RUT: " + base.Format("{0:N0}", (object)sp_Registro_Sel.rutemp) + " - " + sp_Registro_Sel.digemp), (object)""), true);
        }

        public void Text203__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins the three address parts with ", ". A null part concatenates as an empty
            // string, leaving a stray separator rather than throwing.
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)(sp_Registro_Sel.diremp + ", " + sp_Registro_Sel.Comuna + ", " + sp_Registro_Sel.ciudad), (object)""), true);
        }

        public void Text204__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)sp_Registro_Sel.giremp, (object)""), true);
        }

        public void Text209__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)("Representante: " + sp_Registro_Sel.nombre_rep), (object)""), true);
        }

        public void Text210__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same pattern as Text202, applied to the representative's rut_rep and dv_rep.
            // "{0:N0}" adds group separators and drops any decimals, rounding if the value has a
            // fractional part.
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)("RUT Representante: " + base.Format("{0:N0}", (object)sp_Registro_Sel.rut_rep) + " - " + sp_Registro_Sel.dv_rep), (object)""), true);
        }

        public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // base.Time is the report's time value, formatted by Text36's TextFormat. The same
            // expression appears in Text9 on the second page header.
            e.Value = this.Text36.TextFormat.Format(base.CheckExcelValue((object)sender, (object)base.Time));
        }

        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The page count is unknown until rendering finishes. This handler therefore stores
            // the marker string on the printed copy (StoreToPrinted), and Text26_GetValue_End
            // later returns the real page-number text that replaces it.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }
        public string Text26_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Runs after the whole report is rendered, when PageNofM can give both the current
            // page and the final page count.
            return base.ToString((object)sender, (object)base.PageNofM, true);
        }
        public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Group condition for the first set of bands. Consecutive rows with the same
            // tipo_documento belong to one group, and a change of value closes the group and opens
            // another. Row order in sp_conLibro_Venta therefore decides how documents cluster.
            e.Value = (object)sp_conLibro_Venta.tipo_documento;
        }

        public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Group title: nomdoc of the row that opens the group.
            e.Value = base.ToString(sender, (object)sp_conLibro_Venta.nomdoc, true);
        }

        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha";
        }

        public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Razon Social";
        }

        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The trailing "\r\n" puts an empty second line in the heading cell.
            e.Value = "N° Doc\r\n";
        }

        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Exento";
        }

        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The tax column heading is taken from nombreImpuesto at render time rather than being
            // fixed text.
            e.Value = base.ToString(sender, (object)this.nombreImpuesto, true);
        }

        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Total";
        }

        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Neto";
        }

        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)this.identificadorEmp, true);
        }

        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "T.Doc.";
        }
        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)sp_conLibro_Venta.numero, true);
        }

        public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)sp_conLibro_Venta.nomcte, true);
        }

        public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Amounts go through CheckExcelValue and the component's TextFormat. Number formatting
            // and any zero display are therefore set on each text component, not here. The same
            // holds for Text56, Text50 and Text51.
            e.Value = this.Text55.TextFormat.Format(base.CheckExcelValue((object)sender, (object)sp_conLibro_Venta.Exento));
        }

        public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text56.TextFormat.Format(base.CheckExcelValue((object)sender, (object)sp_conLibro_Venta.Neto));
        }

        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // fecha_ing is formatted by Text58's TextFormat, so a change to the date's appearance
            // belongs on that component.
            e.Value = this.Text58.TextFormat.Format(base.CheckExcelValue((object)sender, (object)sp_conLibro_Venta.fecha_ing));
        }

        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text50.TextFormat.Format(base.CheckExcelValue((object)sender, (object)sp_conLibro_Venta.Iva));
        }

        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text51.TextFormat.Format(base.CheckExcelValue((object)sender, (object)sp_conLibro_Venta.Total));
        }

        public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Builds the identifier from two fields with a literal hyphen. For example, rutcte
            // 7654321 and digcte "5" produce "7654321-5". No thousands separators are added here,
            // unlike the letterhead RUT.
            e.Value = base.ToString(sender, (object)sp_conLibro_Venta.rutcte, true) + "-" + base.ToString(sender, (object)sp_conLibro_Venta.digcte, true);
        }

        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)sp_conLibro_Venta.alias_doc, true);
        }

        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The group's total of Total cannot be known while the footer is being laid out, so a
            // marker is stored on the printed component. Text78_GetValue_End supplies the figure
            // later from Text78_Sum. Because GroupHeaderBand1__BeginRender re-inits that
            // accumulator, the figure covers only the current group.
            e.Value = "#%#{Sum(sp_conLibro_Venta.Total)}";
            e.StoreToPrinted = true;
        }
        public string Text78_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Reads the accumulator, converts its result to decimal with ChangeType, checks it
            // with CheckExcelValue, and formats it through Text78.TextFormat. For a group with
            // Totals 1190 and 595, the value formatted is 1785.
            return this.Text78.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text78_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Total Documento:";
        }

        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-group Iva sum, completed later by Text34_GetValue_End from Text34_Sum. It
            // follows the same reset-per-group rule as Text78.
            e.Value = "#%#{Sum(sp_conLibro_Venta.Iva)}";
            e.StoreToPrinted = true;
        }
        public string Text34_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text34.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text34_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-group Neto sum, completed by Text71_GetValue_End and reset at each first-set
            // group start.
            e.Value = "#%#{Sum(sp_conLibro_Venta.Neto)}";
            e.StoreToPrinted = true;
        }
        public string Text71_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text71.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text71_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-group Exento sum, completed by Text72_GetValue_End and reset at each first-set
            // group start.
            e.Value = "#%#{Sum(sp_conLibro_Venta.Exento)}";
            e.StoreToPrinted = true;
        }
        public string Text72_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text72.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text72_Sum).GetValue(), typeof(decimal), true)));
        }
        /// <summary>
        /// Start of the second set of header handlers. Text60, Text17, Text18, Text20 and Text205
        /// through Text212 repeat the first header's logic so both pages carry the same letterhead
        /// and date range.
        /// </summary>
        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Libro de Ventas\r\n";
        }

        public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same membrete switch as Text1: nombre_fantasia shows only when the full letterhead
            // is off.
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)"", (object)sp_Registro_Sel.nombre_fantasia), true);
        }

        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = " CUADRO DE RESUMEN ";
        }

        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)this.nombreImpuesto, true);
        }

        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Total";
        }

        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Neto";
        }

        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cant. Doc.";
        }

        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "      Descripcion Documento";
        }

        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Exento";
        }

        public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Desde ";
        }

        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Hasta";
        }

        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text17.TextFormat.Format(base.CheckExcelValue((object)sender, (object)this.FECINI));
        }

        public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text18.TextFormat.Format(base.CheckExcelValue((object)sender, (object)this.FECFIN));
        }

        public void Text20__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text20.TextFormat.Format(base.CheckExcelValue((object)sender, (object)("Unidad Negocio : " + DatosUnidadIni.descripcion)));
        }

        public void Text205__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)sp_Registro_Sel.empresa, (object)""), true);
        }

        public void Text206__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Mirrors Text202. Both arguments of IIF are evaluated before the test, so the
            // formatting runs whatever the value of membrete.
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)("RUT: " + base.Format("{0:N0}", (object)sp_Registro_Sel.rutemp) + " - " + sp_Registro_Sel.digemp), (object)""), true);
        }

        public void Text207__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)(sp_Registro_Sel.diremp + ", " + sp_Registro_Sel.Comuna + ", " + sp_Registro_Sel.ciudad), (object)""), true);
        }

        public void Text208__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)sp_Registro_Sel.giremp, (object)""), true);
        }

        public void Text211__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)("Representante: " + sp_Registro_Sel.nombre_rep), (object)""), true);
        }

        public void Text212__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = base.ToString(sender, (object)base.IIF((object)this.membrete, (object)("RUT Representante: " + base.Format("{0:N0}", (object)sp_Registro_Sel.rut_rep) + " - " + sp_Registro_Sel.dv_rep), (object)""), true);
        }

        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text9.TextFormat.Format(base.CheckExcelValue((object)sender, (object)base.Time));
        }

        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{PageNofM}";
            // Second-page counterpart of Text26. The marker is replaced by Text12_GetValue_End
            // once the total page count exists.
            e.StoreToPrinted = true;
        }
        public string Text12_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return base.ToString((object)sender, (object)base.PageNofM, true);
        }
        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The second grouping uses the same tipo_documento key, so summary groups line up with
            // the detail groups of the first set as long as the rows arrive in the same order.
            e.Value = (object)sp_conLibro_Venta.tipo_documento;
        }

        public void Text35__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-group Neto sum for the summary, completed by Text35_GetValue_End from
            // Text35_Sum.
            e.Value = "#%#{Sum(sp_conLibro_Venta.Neto)}";
            e.StoreToPrinted = true;
        }
        public string Text35_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the accumulated sum to decimal and formats it with Text35's TextFormat.
            // Text39, Text45 and Text33 follow the same end step for Iva, Total and Exento.
            return this.Text35.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text35_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.Iva)}";
            e.StoreToPrinted = true;
        }
        public string Text39_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text39.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text39_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.Total)}";
            e.StoreToPrinted = true;
        }
        public string Text45_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text45.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text45_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row label for the summary: the group's nomdoc.
            e.Value = base.ToString(sender, (object)sp_conLibro_Venta.nomdoc, true);
        }

        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Counts the rows falling in the current GroupHeaderBand2 group, giving the document
            // count per type. For example, three rows sharing a tipo_documento produce 3 once
            // Text31_GetValue_End runs.
            e.Value = "#%#{Count(GroupHeaderBand2)}";
            e.StoreToPrinted = true;
        }
        public string Text31_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Count results are converted to long, not decimal, before formatting.
            return this.Text31.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(long)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text31_Count).GetValue(), typeof(long), true)));
        }
        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conLibro_Venta.Exento)}";
            e.StoreToPrinted = true;
        }
        public string Text33_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text33.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text33_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unlike the group sums, this one is scoped to DataBand1 as a whole and ignores group
            // boundaries. For example, two groups totalling 1785 and 500 give 2285.
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.Total)}";
            e.StoreToPrinted = true;
        }
        public string Text49_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text49.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text49_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Grand Iva total over every DataBand1 row, completed by Text53_GetValue_End.
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.Iva)}";
            e.StoreToPrinted = true;
        }
        public string Text53_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text53.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text53_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Grand Exento total over every DataBand1 row, completed by Text43_GetValue_End.
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.Exento)}";
            e.StoreToPrinted = true;
        }
        public string Text43_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text43.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text43_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Grand Neto total over every DataBand1 row, completed by Text47_GetValue_End.
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Venta.Neto)}";
            e.StoreToPrinted = true;
        }
        public string Text47_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text47.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(decimal)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text47_Sum).GetValue(), typeof(decimal), true)));
        }
        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL VENTAS\r\n";
        }

        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Counts every DataBand1 row in the report. This equals the sum of the per-group
            // Text31 counts when every row falls into some group.
            e.Value = "#%#{Count(DataBand1)}";
            e.StoreToPrinted = true;
        }
        public string Text85_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text85.TextFormat.Format((object)base.CheckExcelValue((object)sender, (object)(long)Stimulsoft.Report.StiReport.ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)this.Text85_Count).GetValue(), typeof(long), true)));
        }


        /// <summary>
        /// Runs as each first-set group begins. It restarts the four group-footer accumulators and
        /// blanks their text, so one group's figures cannot carry into the next. For example, if a
        /// group ends at Total 1785, the following group starts again from 0. Without this reset,
        /// that group's footer would show 1785 plus its own total.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {
            this.Text78_Sum.Init();
            this.Text78.TextValue = "";
            this.Text34_Sum.Init();
            this.Text34.TextValue = "";
            this.Text71_Sum.Init();
            this.Text71.TextValue = "";
            this.Text72_Sum.Init();
            this.Text72.TextValue = "";
        }
    }
}
