/*
 * Builds a Stimulsoft report that lists the rows of sp_conAnalisisUnidad grouped by account,
 * business unit and item code. While rendering, the engine calls the handlers below to get each
 * component's text, bookmark, tag or group key. Header texts print the range parameters held in
 * the public fields and the company name from sp_Registro_Sel. Each detail row shows debe, haber
 * and their difference. Footer totals are first written as #%# placeholders with StoreToPrinted
 * set; the matching _GetValue_End method then builds the final text from the Sum services, and for
 * the saldo columns it subtracts the haber sum from the debe sum. CUENTA_Conditions hides the
 * component it is given when Condicion is 1.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        public Informe()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
        }

        /// <summary>
        /// Range start printed by Text28. If it is never assigned, it keeps DateTime.MinValue and
        /// that value is what gets formatted.
        /// </summary>
        public DateTime FECINI;
        public DateTime FECFIN;
        /// <summary>
        /// Account range bounds printed by Text30 and Text38. They only reach the page text and
        /// play no part in any handler's grouping or sums.
        /// </summary>
        public string CTAINI;
        public string CTAFIN;
        /// <summary>
        /// Business unit range bounds printed by Text40 and Text41, formatted through each
        /// component's own TextFormat.
        /// </summary>
        public int UNIDADINI;
        public int UNIDADFIN;
        public string RutEmpresa;
        /// <summary>
        /// Read only by CUENTA_Conditions. The value 1 hides the component it receives; any other
        /// value, including the default 0, leaves that component unchanged.
        /// </summary>
        public int Condicion;
        public bool SoloSaldo;
        public int ITEMINI;
        public int ITEMFIN;
        public StiPage CUENTA;
        public StiPageHeaderBand PageHeaderBand2;
        public StiText Text8;
        public StiText Text17;
        public StiText Text18;
        public StiText Text28;
        public StiText Text29;
        public StiText Text30;
        public StiText Text38;
        public StiText Text39;
        public StiText Text40;
        public StiText Text41;
        public StiText Text42;
        public StiText Text43;
        public StiText Text44;
        public StiText Text45;
        public StiText Text46;
        public StiPageFooterBand PageFooterBand2;
        public StiText Text47;
        public StiText Text48;
        public StiHeaderBand HeaderBand2;
        public StiText Text52;
        public StiText Text53;
        public StiText Text54;
        public StiText Text56;
        public StiGroupHeaderBand GroupHeaderBand4;
        public StiText Text59;
        public StiGroupHeaderBand GroupHeaderBand2;
        public StiText Text58;
        public StiGroupHeaderBand GroupHeaderBand6;
        public StiDataBand DataBand1;
        public StiText Text61;
        public StiText Text62;
        public StiInteraction Text62_Interaction;
        public StiText Text63;
        public StiText Text64;
        public StiText Text65;
        public StiText Text66;
        public StiText Text67;
        public StiText Text68;
        public StiText Text69;
        public StiGroupFooterBand GroupFooterBand6;
        public StiText Text10;
        /// <summary>
        /// Aggregate service read by Text10_GetValue_End. The printed debe total for the item group
        /// comes from this service, not from the placeholder string written in Text10__GetValue.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text10_Sum;
        public StiText Text11;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text11_Sum;
        public StiText Text12;
        /// <summary>
        /// Text12 uses two services: Sum1 for debe and Sum2 for haber, in the same order as the two
        /// Sum calls in its expression. Text81, Text85 and Text91 follow the same pairing.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text12_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text12_Sum2;
        public StiText Text15;
        public StiGroupFooterBand GroupFooterBand2;
        public StiText Text82;
        public StiText Text70;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text70_Sum;
        public StiText Text80;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text80_Sum;
        public StiText Text81;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text81_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text81_Sum2;
        public StiGroupFooterBand GroupFooterBand4;
        public StiText Text86;
        public StiText Text83;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text83_Sum;
        public StiText Text84;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text84_Sum;
        public StiText Text85;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text85_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text85_Sum2;
        public StiFooterBand FooterBand2;
        public StiText Text87;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text87_Sum;
        public StiText Text90;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text90_Sum;
        public StiText Text91;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text91_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text91_Sum2;
        public StiText Text94;
        public StiWatermark CUENTA_Watermark;
        public StiPage UNIDAD;
        public StiPageHeaderBand PageHeaderBand1;
        public StiText Text1;
        public StiText Text2;
        public StiText Text3;
        public StiText Text4;
        public StiText Text5;
        public StiText Text6;
        public StiText Text7;
        public StiText Text19;
        public StiText Text22;
        public StiText Text23;
        public StiText Text27;
        public StiText Text35;
        public StiText Text36;
        public StiText Text37;
        public StiText Text73;
        public StiPageFooterBand PageFooterBand1;
        public StiText Text88;
        public StiText Text89;
        public StiHeaderBand HeaderBand1;
        public StiText Text13;
        public StiText Text9;
        public StiText Text14;
        public StiText Text20;
        public StiGroupHeaderBand GroupHeaderBand1;
        public StiText Text26;
        public StiGroupHeaderBand GroupHeaderBand3;
        public StiText Text93;
        public StiGroupHeaderBand GroupHeaderBand5;
        /// <summary>
        /// Data band whose name appears as the aggregate scope in the Text87 and Text90
        /// expressions.
        /// </summary>
        public StiDataBand Datasp_conAnalisisCtaCte;
        public StiText Datasp_conAnalisisCtaCte_fecha;
        public StiText Datasp_conAnalisisCtaCte_numero;
        public StiInteraction Datasp_conAnalisisCtaCte_numero_Interaction;
        public StiText Datasp_conAnalisisCtaCte_TipoComprobante;
        public StiText Datasp_conAnalisisCtaCte_glosa_linea;
        public StiText Datasp_conAnalisisCtaCte_debe;
        public StiText Datasp_conAnalisisCtaCte_haber;
        public StiText Text16;
        public StiText Text21;
        public StiText Text25;
        public StiGroupFooterBand GroupFooterBand5;
        public StiText Text95;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text95_Sum;
        public StiText Text96;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text96_Sum;
        public StiText Text97;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text97_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text97_Sum2;
        public StiText Text98;
        public StiGroupFooterBand GroupFooterBand3;
        public StiText Text75;
        public StiText Text71;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text71_Sum;
        public StiText Text72;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text72_Sum;
        public StiText Text74;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum2;
        public StiGroupFooterBand GroupFooterBand1;
        public StiText Text34;
        public StiText Text31;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text31_Sum;
        public StiText Text32;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text32_Sum;
        public StiText Text33;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum2;
        public StiFooterBand FooterBand1;
        public StiText Text76;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text76_Sum;
        public StiText Text77;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text77_Sum;
        public StiText Text78;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text78_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text78_Sum2;
        public StiText Text79;
        public StiWatermark UNIDAD_Watermark;
        public Stimulsoft.Report.Print.StiPrinterSettings Informe_PrinterSettings;
        /// <summary>
        /// Source of nombre_fantasia, which Text45 prints in the page header.
        /// </summary>
        public sp_Registro_SelDataSource sp_Registro_Sel;
        /// <summary>
        /// Source of every detail value, group key, bookmark and summed column used by the handlers
        /// below.
        /// </summary>
        public sp_conAnalisisUnidadDataSource sp_conAnalisisUnidad;


        /// <summary>
        /// The sender must implement IStiBrush and IStiBorder and must derive from StiComponent;
        /// otherwise one of the casts throws InvalidCastException. When Condicion is 1, the
        /// component gets a transparent brush, loses all border sides and is disabled.
        /// </summary>
        private void CUENTA_Conditions(object sender, System.EventArgs e)
        {
            if (Condicion == 1)
            {    
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }



        /// <summary>
        /// Fixed label handlers like this one just place a constant in e.Value. This title ends
        /// with a line break.
        /// </summary>
        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Análisis por U. de Negocio/Item\r\n";
        }
        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha :";
        }
        public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas :";
        }
        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The parameter is passed through CheckExcelValue and then through this component's
            // own TextFormat, so the date's appearance comes from Text28's format settings and not
            // from here. Text29 does the same for FECFIN.
            e.Value = Text28.TextFormat.Format(CheckExcelValue(sender,FECINI));
        }
        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text29.TextFormat.Format(CheckExcelValue(sender,FECFIN));
        }
        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text30.TextFormat.Format(CheckExcelValue(sender,CTAINI));
        }
        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text38.TextFormat.Format(CheckExcelValue(sender,CTAFIN));
        }
        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocio :";
        }
        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // UNIDADINI is an int, so an unassigned field prints as 0 under Text40's format.
            e.Value = Text40.TextFormat.Format(CheckExcelValue(sender,UNIDADINI));
        }
        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text41.TextFormat.Format(CheckExcelValue(sender,UNIDADFIN));
        }
        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "al";
        }
        public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Reads nombre_fantasia from whichever row sp_Registro_Sel is on when the header is
            // rendered.
            e.Value = ToString(sender, sp_Registro_Sel.nombre_fantasia, true);
        }
        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Today and Time come from the report base class and are shaped by the TextFormat of
            // Text46 and Text47.
            e.Value = Text46.TextFormat.Format(CheckExcelValue(sender,Today));
        }
        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text47.TextFormat.Format(CheckExcelValue(sender,Time));
        }
        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The page total is not known until every page exists. The handler therefore stores
            // the PageNofM placeholder with StoreToPrinted, and Text48_GetValue_End supplies the
            // real text afterwards.
            e.Value = "#%#{PageNofM}";
            
            e.StoreToPrinted = true;
        }
        public string Text48_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return ToString(sender, PageNofM, true);
        }
        public void Text52__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }
        public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Item";
        }
        public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }
        public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }
        /// <summary>
        /// Bookmark text joins code and name, so cuenta 1101 with NombreCuenta Caja gives "1101 -
        /// Caja".
        /// </summary>
        public void GroupHeaderBand4__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sp_conAnalisisUnidad.cuenta) + " - " + ToString(sp_conAnalisisUnidad.NombreCuenta);
        }
        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The account group breaks on cuenta alone. NombreCuenta only appears in the text, so
            // rows that share a cuenta stay in one group even if their names differ.
            e.Value = sp_conAnalisisUnidad.cuenta;
        }
        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text59.TextFormat.Format(CheckExcelValue(sender,("CUENTA: " + sp_conAnalisisUnidad.cuenta + "  -  " + sp_conAnalisisUnidad.NombreCuenta)));
        }
        public void GroupHeaderBand2__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sp_conAnalisisUnidad.uni_negocio) + " - " + ToString(sp_conAnalisisUnidad.UnidadNegocio);
        }
        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // The unit group breaks on the uni_negocio code. Text58 prints only the UnidadNegocio
            // name, while the bookmark shows both code and name.
            e.Value = sp_conAnalisisUnidad.uni_negocio;
        }
        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text58.TextFormat.Format(CheckExcelValue(sender,("UNIDAD DE NEGOCIO: " + sp_conAnalisisUnidad.UnidadNegocio)));
        }
        public void GroupHeaderBand6__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark for the item group, for example coditem 7 with item X gives "7 - X".
            e.Value = ToString(sp_conAnalisisUnidad.coditem) + " - " + ToString(sp_conAnalisisUnidad.item);
        }
        /// <summary>
        /// Breaks on the item code coditem, which the bookmark and Text15 also show, so two codes
        /// with the same item name still form separate groups and subtotals.
        /// </summary>
        public void GroupHeaderBand6__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisUnidad.coditem;
        }
        public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text61.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.fecha));
        }
        public void Text62__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Packs four row values into one tag separated by " @ ", in the order tipo, numero,
            // linea, fecha. For example, tipo I, numero 15 and linea 2 start the tag as "I @ 15 @
            // 2 @ ". Any reader of the tag must split on the same separator and keep this order.
            e.Value = ToString(sender, sp_conAnalisisUnidad.tipo, false) + " @ " + ToString(sender, sp_conAnalisisUnidad.numero, false) + " @ " + ToString(sender, sp_conAnalisisUnidad.linea, false) + " @ " + ToString(sender, sp_conAnalisisUnidad.fecha, false);
        }
        public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The visible text is only the number, while the tag set in Text62__GetTag carries the
            // full row identity.
            e.Value = ToString(sender, sp_conAnalisisUnidad.numero, true);
        }
        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisUnidad.TipoComprobante, true);
        }
        public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisUnidad.glosa_linea, true);
        }
        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text65.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.debe));
        }
        public void Text66__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text66.TextFormat.Format(CheckExcelValue(sender,sp_conAnalisisUnidad.haber));
        }
        public void Text67__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisUnidad.linea, true);
        }
        public void Text68__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-row saldo is debe minus haber. A row with debe 100 and haber 40 prints 60; a row
            // with debe 0 and haber 25 prints -25.
            e.Value = Text68.TextFormat.Format(CheckExcelValue(sender,(sp_conAnalisisUnidad.debe - sp_conAnalisisUnidad.haber)));
        }
        public void Text69__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conAnalisisUnidad.cuenta, true);
        }
        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The Sum is scoped to GroupHeaderBand6, so it restarts for each coditem group. The
            // value that actually prints comes from Text10_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisUnidad.debe)}";
            
            e.StoreToPrinted = true;
        }
        public string Text10_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // The aggregate is read from Text10_Sum, and ChangeType to typeof(decimal) yields the
            // boxed decimal that the cast then unboxes. Text11, Text70, Text80, Text83, Text84,
            // Text87 and Text90 repeat this pattern with their own services.
            return Text10.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text10_Sum).GetValue(),typeof(decimal),true)));
        }
        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisUnidad.haber)}";
            
            e.StoreToPrinted = true;
        }
        public string Text11_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text11.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text11_Sum).GetValue(),typeof(decimal),true)));
        }
        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This Sum expression has no band argument; the actual arithmetic is done in
            // Text12_GetValue_End from its two services.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.debe)-Sum(sp_conAnalisisUnidad.haber)}";
            
            e.StoreToPrinted = true;
        }
        public string Text12_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Saldo is Text12_Sum1 minus Text12_Sum2. For example, debe 150 and haber 90 give 60,
            // and debe 40 and haber 100 give -60.
            return Text12.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text12_Sum1).GetValue(),typeof(decimal),true) - (decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text12_Sum2).GetValue(),typeof(decimal),true)));
        }
        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins code and name with three spaces, so coditem 7 and item X print as "7   X".
            e.Value = Text15.TextFormat.Format(CheckExcelValue(sender,(sp_conAnalisisUnidad.coditem + "   " + sp_conAnalisisUnidad.item)));
        }
        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Even constant labels such as "Total Cuenta" go through CheckExcelValue and
            // TextFormat, like the data texts.
            e.Value = Text82.TextFormat.Format(CheckExcelValue(sender,"Total Cuenta"));
        }
        public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Scoped to GroupHeaderBand4, so this total restarts with each cuenta value returned
            // by GroupHeaderBand4__GetValue. Text80 does the same for haber.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisUnidad.debe)}";
            
            e.StoreToPrinted = true;
        }
        public string Text70_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text70.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text70_Sum).GetValue(),typeof(decimal),true)));
        }
        public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisUnidad.haber)}";
            
            e.StoreToPrinted = true;
        }
        public string Text80_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text80.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text80_Sum).GetValue(),typeof(decimal),true)));
        }
        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account-level saldo. Text81_GetValue_End subtracts Text81_Sum2 from Text81_Sum1, in
            // the same way as at the item level.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.debe)-Sum(sp_conAnalisisUnidad.haber)}";
            
            e.StoreToPrinted = true;
        }
        public string Text81_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text81.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text81_Sum1).GetValue(),typeof(decimal),true) - (decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text81_Sum2).GetValue(),typeof(decimal),true)));
        }
        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text86.TextFormat.Format(CheckExcelValue(sender,"Total Unidad de Negocio"));
        }
        public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Scoped to GroupHeaderBand2, so this total restarts with each uni_negocio value.
            // Text84 gives the haber counterpart.
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conAnalisisUnidad.debe)}";
            
            e.StoreToPrinted = true;
        }
        public string Text83_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text83.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text83_Sum).GetValue(),typeof(decimal),true)));
        }
        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand2,sp_conAnalisisUnidad.haber)}";
            
            e.StoreToPrinted = true;
        }
        public string Text84_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text84.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text84_Sum).GetValue(),typeof(decimal),true)));
        }
        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unit-level saldo, built in Text85_GetValue_End as Text85_Sum1 minus Text85_Sum2.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.debe)-Sum(sp_conAnalisisUnidad.haber)}";
            
            e.StoreToPrinted = true;
        }
        public string Text85_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text85.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text85_Sum1).GetValue(),typeof(decimal),true) - (decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text85_Sum2).GetValue(),typeof(decimal),true)));
        }
        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The expression names Datasp_conAnalisisCtaCte as its band and
            // sp_conAnalisisUnidad.debe as its column. The printed figure is whatever Text87_Sum
            // holds when Text87_GetValue_End runs.
            e.Value = "#%#{Sum(Datasp_conAnalisisCtaCte,sp_conAnalisisUnidad.debe)}";
            
            e.StoreToPrinted = true;
        }
        public string Text87_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text87.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text87_Sum).GetValue(),typeof(decimal),true)));
        }
        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(Datasp_conAnalisisCtaCte,sp_conAnalisisUnidad.haber)}";
            
            e.StoreToPrinted = true;
        }
        public string Text90_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text90.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text90_Sum).GetValue(),typeof(decimal),true)));
        }
        public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Footer saldo using the same two-service subtraction as the group saldos, this time
            // from Text91_Sum1 and Text91_Sum2.
            e.Value = "#%#{Sum(sp_conAnalisisUnidad.debe)-Sum(sp_conAnalisisUnidad.haber)}";
            
            e.StoreToPrinted = true;
        }
        public string Text91_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // For example, if Text91_Sum1 holds 1000 and Text91_Sum2 holds 1250, the footer prints
            // -250 in Text91's format.
            return Text91.TextFormat.Format(CheckExcelValue((object)sender,(decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text91_Sum1).GetValue(),typeof(decimal),true) - (decimal)ChangeType(((Stimulsoft.Report.Dictionary.StiAggregateFunctionService)Text91_Sum2).GetValue(),typeof(decimal),true)));
        }
    }
}
