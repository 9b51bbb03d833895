/*
 * Builds a Stimulsoft report that lists accounting rows from the sp_conAnalisisItem data source,
 * grouped by account and then by item, with debit, credit and balance columns and item, account
 * and grand totals. The caller assigns the public range fields (dates, accounts, items) before
 * rendering, and header handlers print them beside a company name read from sp_Registro_Sel. Each
 * total works in two steps: a GetValue handler stores a '#%#{...}' placeholder with StoreToPrinted
 * set, and the matching _GetValue_End method later replaces it with text built from a sum service.
 * Condicion decides, through Por_Cuenta_Conditions, whether the component that handler is attached
 * to is shown.
 */
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dictionary;
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace Reports
{
    public partial class Informe : Stimulsoft.Report.StiReport
    {

        #region StiReport Designer generated code - do not modify
        /// <summary>
        /// First of four pages (Por_Cuenta, Por_Cuenta_Cuenta, Por_Item_Item and PorItem). Each
        /// page declares its own page header, page footer, header band, group header, data band,
        /// footer band and watermark. The GetValue handlers in this class fill components of the
        /// Por_Cuenta page.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage Por_Cuenta;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand2;
        public Stimulsoft.Report.Components.StiText Text8;
        public Stimulsoft.Report.Components.StiText Text17;
        public Stimulsoft.Report.Components.StiText Text18;
        public Stimulsoft.Report.Components.StiText Text28;
        public Stimulsoft.Report.Components.StiText Text29;
        public Stimulsoft.Report.Components.StiText Text30;
        public Stimulsoft.Report.Components.StiText Text38;
        public Stimulsoft.Report.Components.StiText Text39;
        public Stimulsoft.Report.Components.StiText Text40;
        public Stimulsoft.Report.Components.StiText Text41;
        public Stimulsoft.Report.Components.StiText Text42;
        public Stimulsoft.Report.Components.StiText Text43;
        public Stimulsoft.Report.Components.StiText Text44;
        public Stimulsoft.Report.Components.StiText Text45;
        public Stimulsoft.Report.Components.StiText Text46;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand1;
        public Stimulsoft.Report.Components.StiText Text15;
        public Stimulsoft.Report.Components.StiText Text9;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand2;
        public Stimulsoft.Report.Components.StiText Text47;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand2;
        public Stimulsoft.Report.Components.StiText Text51;
        public Stimulsoft.Report.Components.StiText Text53;
        public Stimulsoft.Report.Components.StiText Text55;
        public Stimulsoft.Report.Components.StiText Text56;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand4;
        public Stimulsoft.Report.Components.StiText Text54;
        public Stimulsoft.Report.Components.StiText Text75;
        public Stimulsoft.Report.Components.StiText Text48;
        /// <summary>
        /// Sum services paired with total texts. A name ending in _Sum feeds one figure, while a
        /// pair ending in _Sum1 and _Sum2 feeds a difference, which the _GetValue_End methods
        /// compute by subtracting the second from the first.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text48_Sum;
        public Stimulsoft.Report.Components.StiText Text49;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text49_Sum;
        public Stimulsoft.Report.Components.StiText Text50;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text50_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text50_Sum2;
        public Stimulsoft.Report.Components.StiDataBand DataBand1;
        public Stimulsoft.Report.Components.StiText Text57;
        public Stimulsoft.Report.Components.StiText Text58;
        /// <summary>
        /// Interaction of the voucher-number cell; Text58__GetTag supplies the tag value for that
        /// same component.
        /// </summary>
        public Stimulsoft.Report.Components.StiInteraction Text58_Interaction;
        public Stimulsoft.Report.Components.StiText Text59;
        public Stimulsoft.Report.Components.StiText Text60;
        public Stimulsoft.Report.Components.StiText Text61;
        public Stimulsoft.Report.Components.StiText Text62;
        public Stimulsoft.Report.Components.StiText Text63;
        public Stimulsoft.Report.Components.StiText Text64;
        public Stimulsoft.Report.Components.StiText Text65;
        public Stimulsoft.Report.Components.StiText Text70;
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand2;
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand4;
        public Stimulsoft.Report.Components.StiText Text80;
        public Stimulsoft.Report.Components.StiText Text81;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text81_Sum;
        public Stimulsoft.Report.Components.StiText Text82;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text82_Sum;
        public Stimulsoft.Report.Components.StiText Text83;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text83_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text83_Sum2;
        public Stimulsoft.Report.Components.StiFooterBand FooterBand2;
        public Stimulsoft.Report.Components.StiText Text87;
        public Stimulsoft.Report.Components.StiText Text84;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text84_Sum;
        public Stimulsoft.Report.Components.StiText Text85;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text85_Sum;
        public Stimulsoft.Report.Components.StiText Text86;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text86_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text86_Sum2;
        public Stimulsoft.Report.Components.StiWatermark Por_Cuenta_Watermark;
        public Stimulsoft.Report.Components.StiPage Por_Cuenta_Cuenta;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand3;
        public Stimulsoft.Report.Components.StiText Text52;
        public Stimulsoft.Report.Components.StiText Text66;
        public Stimulsoft.Report.Components.StiText Text67;
        public Stimulsoft.Report.Components.StiText Text68;
        public Stimulsoft.Report.Components.StiText Text69;
        public Stimulsoft.Report.Components.StiText Text88;
        public Stimulsoft.Report.Components.StiText Text89;
        public Stimulsoft.Report.Components.StiText Text90;
        public Stimulsoft.Report.Components.StiText Text91;
        public Stimulsoft.Report.Components.StiText Text92;
        public Stimulsoft.Report.Components.StiText Text93;
        public Stimulsoft.Report.Components.StiText Text94;
        public Stimulsoft.Report.Components.StiText Text95;
        public Stimulsoft.Report.Components.StiText Text96;
        public Stimulsoft.Report.Components.StiText Text97;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand3;
        public Stimulsoft.Report.Components.StiText Text98;
        public Stimulsoft.Report.Components.StiText Text99;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand3;
        public Stimulsoft.Report.Components.StiText Text101;
        public Stimulsoft.Report.Components.StiText Text102;
        public Stimulsoft.Report.Components.StiText Text103;
        public Stimulsoft.Report.Components.StiText Text104;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand5;
        public Stimulsoft.Report.Components.StiDataBand DataBand2;
        public Stimulsoft.Report.Components.StiText Text100;
        public Stimulsoft.Report.Components.StiText Text108;
        public Stimulsoft.Report.Components.StiText Text105;
        public Stimulsoft.Report.Components.StiText Text106;
        public Stimulsoft.Report.Components.StiText Text107;
        public Stimulsoft.Report.Components.StiFooterBand FooterBand3;
        public Stimulsoft.Report.Components.StiText Text124;
        public Stimulsoft.Report.Components.StiText Text125;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text125_Sum;
        public Stimulsoft.Report.Components.StiText Text126;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text126_Sum;
        public Stimulsoft.Report.Components.StiText Text127;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text127_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text127_Sum2;
        public Stimulsoft.Report.Components.StiWatermark Por_Cuenta_Cuenta_Watermark;
        public Stimulsoft.Report.Components.StiPage Por_Item_Item;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand4;
        public Stimulsoft.Report.Components.StiText Text109;
        public Stimulsoft.Report.Components.StiText Text110;
        public Stimulsoft.Report.Components.StiText Text111;
        public Stimulsoft.Report.Components.StiText Text112;
        public Stimulsoft.Report.Components.StiText Text113;
        public Stimulsoft.Report.Components.StiText Text114;
        public Stimulsoft.Report.Components.StiText Text115;
        public Stimulsoft.Report.Components.StiText Text116;
        public Stimulsoft.Report.Components.StiText Text117;
        public Stimulsoft.Report.Components.StiText Text118;
        public Stimulsoft.Report.Components.StiText Text119;
        public Stimulsoft.Report.Components.StiText Text120;
        public Stimulsoft.Report.Components.StiText Text121;
        public Stimulsoft.Report.Components.StiText Text122;
        public Stimulsoft.Report.Components.StiText Text123;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand4;
        public Stimulsoft.Report.Components.StiText Text128;
        public Stimulsoft.Report.Components.StiText Text129;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand4;
        public Stimulsoft.Report.Components.StiText Text130;
        public Stimulsoft.Report.Components.StiText Text131;
        public Stimulsoft.Report.Components.StiText Text132;
        public Stimulsoft.Report.Components.StiText Text133;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand6;
        public Stimulsoft.Report.Components.StiDataBand DataBand3;
        public Stimulsoft.Report.Components.StiText Text134;
        public Stimulsoft.Report.Components.StiText Text135;
        public Stimulsoft.Report.Components.StiText Text136;
        public Stimulsoft.Report.Components.StiText Text137;
        public Stimulsoft.Report.Components.StiText Text138;
        public Stimulsoft.Report.Components.StiFooterBand FooterBand4;
        public Stimulsoft.Report.Components.StiText Text139;
        public Stimulsoft.Report.Components.StiText Text140;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text140_Sum;
        public Stimulsoft.Report.Components.StiText Text141;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text141_Sum;
        public Stimulsoft.Report.Components.StiText Text142;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text142_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text142_Sum2;
        public Stimulsoft.Report.Components.StiWatermark Por_Item_Item_Watermark;
        public Stimulsoft.Report.Components.StiPage PorItem;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;
        public Stimulsoft.Report.Components.StiText Text1;
        public Stimulsoft.Report.Components.StiText Text2;
        public Stimulsoft.Report.Components.StiText Text3;
        public Stimulsoft.Report.Components.StiText Text4;
        public Stimulsoft.Report.Components.StiText Text5;
        public Stimulsoft.Report.Components.StiText Text7;
        public Stimulsoft.Report.Components.StiText Text19;
        public Stimulsoft.Report.Components.StiText Text22;
        public Stimulsoft.Report.Components.StiText Text23;
        public Stimulsoft.Report.Components.StiText Text27;
        public Stimulsoft.Report.Components.StiText Text35;
        public Stimulsoft.Report.Components.StiText Text36;
        public Stimulsoft.Report.Components.StiText Text37;
        public Stimulsoft.Report.Components.StiText Text6;
        public Stimulsoft.Report.Components.StiText Text73;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand2;
        public Stimulsoft.Report.Components.StiText Text11;
        public Stimulsoft.Report.Components.StiText Text12;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand1;
        public Stimulsoft.Report.Components.StiText Text26;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand1;
        public Stimulsoft.Report.Components.StiText Text13;
        public Stimulsoft.Report.Components.StiText Text14;
        public Stimulsoft.Report.Components.StiText Text20;
        public Stimulsoft.Report.Components.StiText Text24;
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand3;
        public Stimulsoft.Report.Components.StiText Text71;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text71_Sum;
        public Stimulsoft.Report.Components.StiText Text72;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text72_Sum;
        public Stimulsoft.Report.Components.StiText Text74;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum2;
        public Stimulsoft.Report.Components.StiText Text10;
        public Stimulsoft.Report.Components.StiDataBand Datasp_conAnalisisCtaCte;
        public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_fecha;
        public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_numero;
        public Stimulsoft.Report.Components.StiInteraction Datasp_conAnalisisCtaCte_numero_Interaction;
        public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_TipoComprobante;
        public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_glosa_linea;
        public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_debe;
        public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_haber;
        public Stimulsoft.Report.Components.StiText Text16;
        public Stimulsoft.Report.Components.StiText Text21;
        public Stimulsoft.Report.Components.StiText Text25;
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand3;
        public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand1;
        public Stimulsoft.Report.Components.StiText Text34;
        public Stimulsoft.Report.Components.StiText Text31;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text31_Sum;
        public Stimulsoft.Report.Components.StiText Text32;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text32_Sum;
        public Stimulsoft.Report.Components.StiText Text33;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum2;
        public Stimulsoft.Report.Components.StiFooterBand FooterBand1;
        public Stimulsoft.Report.Components.StiText Text79;
        public Stimulsoft.Report.Components.StiText Text76;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text76_Sum;
        public Stimulsoft.Report.Components.StiText Text77;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text77_Sum;
        public Stimulsoft.Report.Components.StiText Text78;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text78_Sum1;
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text78_Sum2;
        public Stimulsoft.Report.Components.StiWatermark PorItem_Watermark;
        public Stimulsoft.Report.Print.StiPrinterSettings Informe_PrinterSettings;
        /// <summary>
        /// Typed data sources. sp_Registro_Sel supplies the company name for the header, and
        /// sp_conAnalisisItem supplies the rows, group keys and summed fields read by the handlers
        /// below.
        /// </summary>
        public Informe.sp_Registro_SelDataSource sp_Registro_Sel;
        public Informe.sp_conAnalisisItemDataSource sp_conAnalisisItem;
        public Informe.sp_conAnalisisItem_ItemDataSource sp_conAnalisisItem_Item;
        public Informe.sp_conAnalisisItem_CuentaDataSource sp_conAnalisisItem_Cuenta;
		#endregion StiReport Designer generated code - do not modify

        /// <summary>
        /// Report parameters read during rendering. FECINI to FECFIN, CTAINI to CTAFIN and ITEMINI
        /// to ITEMFIN are the three ranges that Text28, Text29, Text30, Text38, Text40 and Text41
        /// print in the page header.
        /// </summary>
        public System.DateTime FECINI;
        public System.DateTime FECFIN;
        public string CTAINI;
        public string CTAFIN;
        public int ITEMINI;
        public int ITEMFIN;
        public string RutEmpresa;
        /// <summary>
        /// Condicion starts at 0, so Por_Cuenta_Conditions hides whatever component it is attached
        /// to unless the caller sets this to 1 before rendering.
        /// </summary>
        public int Condicion = 0;
        public bool SoloSaldo = false;

        /// <summary>
        /// Creates every component, band and data source declared above. The parameter fields keep
        /// their initializers or C# defaults until the caller assigns them.
        /// </summary>
        public Informe()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Conditions handler for Por_Cuenta. When Condicion is anything other than 1, it blanks
        /// the sender's background and border and disables it; when Condicion is 1, the sender
        /// stays exactly as designed. The sender must implement IStiBrush and IStiBorder and derive
        /// from StiComponent, otherwise one of the casts throws InvalidCastException.
        /// </summary>
        private void Por_Cuenta_Conditions(object sender, System.EventArgs e)
        {
            // Only the exact value 1 shows the component, so 0, 2 or a negative Condicion all take
            // this branch.
            if(Condicion != 1)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = (Stimulsoft.Base.Drawing.StiBorderSides)0;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }

        }

        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Static title text for the page header; the trailing carriage return and line feed
            // are part of the printed value.
            e.Value = "1Análisis de Item de Gasto \r\n";
        }

        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha :";
        }

        /// <summary>
        /// Fixed caption for the account range. Text17 and Text39 are the captions for the date and
        /// item ranges.
        /// </summary>
        public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas :";
        }

        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // FECINI goes through CheckExcelValue and then Text28's own TextFormat, so the date's
            // appearance comes from the component's format, not from this code. Text29 handles
            // FECFIN the same way.
            e.Value = this.Text28.TextFormat.Format(this.CheckExcelValue(sender, this.FECINI));
        }

        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text29.TextFormat.Format(this.CheckExcelValue(sender, this.FECFIN));
        }

        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // CTAINI and CTAFIN are strings and are formatted as text. Text38 prints the upper
            // bound in the same way.
            e.Value = this.Text30.TextFormat.Format(this.CheckExcelValue(sender, this.CTAINI));
        }

        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text38.TextFormat.Format(this.CheckExcelValue(sender, this.CTAFIN));
        }

        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Item de Gasto :";
        }

        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // ITEMINI and ITEMFIN are ints, so if they are never assigned they print as 0, the C#
            // default for an int field. Text41 prints the upper bound.
            e.Value = this.Text40.TextFormat.Format(this.CheckExcelValue(sender, this.ITEMINI));
        }

        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text41.TextFormat.Format(this.CheckExcelValue(sender, this.ITEMFIN));
        }

        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Connector word between a range start and end. Text43 and Text44 return the same word
            // for the other two ranges.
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
            // Reads nombre_fantasia from the current sp_Registro_Sel row and converts it through
            // the report's ToString helper.
            e.Value = this.ToString(sender, this.sp_Registro_Sel.nombre_fantasia, true).ToString();
        }

        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Today and Time come from the report base class and go through each component's
            // TextFormat. The date and time therefore print in whatever format Text46 and Text15
            // carry.
            e.Value = this.Text46.TextFormat.Format(this.CheckExcelValue(sender, this.Today));
        }

        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text15.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }

        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The page total is not known while earlier pages render, so this stores a placeholder
            // and flags it with StoreToPrinted. Text9_GetValue_End returns the finished text
            // later.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        public string Text9_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Second stage of the page counter. PageNofM yields text built from the current page
            // number and the total, for example page 2 with total 5.
            return this.ToString(sender, this.PageNofM, true).ToString();
        }

        public void GroupHeaderBand2__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark for each account group: cuenta and NombreCuenta joined with ' - '. For
            // example, cuenta 4101 with name X gives '4101 - X'.
            e.Value = this.ToString(this.sp_conAnalisisItem.cuenta) + " - " + this.ToString(this.sp_conAnalisisItem.NombreCuenta);
        }

        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Group key for the outer group; rows that share cuenta fall under one account header.
            e.Value = this.sp_conAnalisisItem.cuenta;
        }

        public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Prefixes the account name with 'CUENTA: ' before formatting. A null NombreCuenta
            // leaves only the prefix, because string concatenation treats null as empty.
            e.Value = this.Text47.TextFormat.Format(this.CheckExcelValue(sender, "CUENTA: " + this.sp_conAnalisisItem.NombreCuenta));
        }

        /// <summary>
        /// Fixed column caption. Text53, Text55 and Text56 supply the other three captions declared
        /// in the same header band.
        /// </summary>
        public void Text51__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text53__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void Text55__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text56__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Item";
        }

        public void GroupHeaderBand4__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Bookmark for each item group: codItem and Item joined with ' - ', built the same way
            // as the account bookmark.
            e.Value = this.ToString(this.sp_conAnalisisItem.codItem) + " - " + this.ToString(this.sp_conAnalisisItem.Item);
        }

        public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Inner group key. Within an account, rows that share codItem form one item group,
            // which is the scope of the Sum(GroupHeaderBand4, ...) totals below.
            e.Value = this.sp_conAnalisisItem.codItem;
        }

        public void Text54__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Item code and name printed in the item group header. Text65 and Text70 print the
            // same two fields again on each data row.
            e.Value = this.ToString(sender, this.sp_conAnalisisItem.codItem, true).ToString();
        }

        public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisItem.Item, true).ToString();
        }

        public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Item-group debit total. Scoping the Sum to GroupHeaderBand4 gives one figure per
            // item group. The expression stays a placeholder until Text48_GetValue_End runs.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisItem.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text48_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the Text48_Sum result to decimal with ChangeType and formats it with
            // Text48's TextFormat. For example, rows with debe 100 and 250 in one item print 350
            // in that format.
            return this.Text48.TextFormat.Format(this.CheckExcelValue(sender,  ((decimal)(StiReport.ChangeType(this.Text48_Sum.GetValue(), typeof(decimal), true))   ))); 
        }

        public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Item-group credit total, scoped and deferred exactly like the debit total in Text48.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisItem.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text49_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Builds the credit total the same way as Text48, but through ToString instead of
            // Text49.TextFormat, so this method does not apply a format set on Text49.
            return this.ToString(sender,  ((decimal)(StiReport.ChangeType(this.Text49_Sum.GetValue(), typeof(decimal), true))   ), true).ToString(); 
        }

        public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Item-group balance: debit sum minus credit sum within the same item group.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisItem.debe)-Sum(GroupHeaderBand4,sp_conAnalisisItem.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text50_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // The first service minus the second mirrors debe minus haber in the expression above.
            // For example, debits of 1000 and credits of 250 give 750, and credits above debits
            // give a negative balance. Like Text49, this is turned into text with ToString rather
            // than Text50.TextFormat.
            return this.ToString(sender,  (((decimal)(StiReport.ChangeType(this.Text50_Sum1.GetValue(), typeof(decimal), true)) - (decimal)(StiReport.ChangeType(this.Text50_Sum2.GetValue(), typeof(decimal), true))  )     ), true).ToString(); 
        }

        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Posting date of the row, formatted by Text57's own TextFormat.
            e.Value = this.Text57.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisItem.fecha));
        }

        public void Text58__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Builds the tag of the voucher-number cell from tipo, ' - ', numero, ' - - ' and then
            // fecha as a two-digit day, two-digit month and four-digit year separated by dots. For
            // example, tipo E with numero 42 gives 'E - 42 - - ' followed by the date.
            e.Value = this.ToString(sender, this.sp_conAnalisisItem.tipo, false) + " - " + this.ToString(sender, this.sp_conAnalisisItem.numero, false) + " - - " + this.ToString(sender, this.Format("{0:dd.MM.yyyy}",this.sp_conAnalisisItem.fecha), false);
        }

        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Voucher number shown in the cell whose tag Text58__GetTag builds.
            e.Value = this.ToString(sender, this.sp_conAnalisisItem.numero, true).ToString();
        }

        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisItem.TipoComprobante, true).ToString();
        }

        public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisItem.glosa_linea, true).ToString();
        }

        public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row debit, formatted by Text61; Text62 does the same for the row credit.
            e.Value = this.Text61.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisItem.debe));
        }

        public void Text62__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text62.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conAnalisisItem.haber));
        }

        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Line number of the accounting row, converted through the report's ToString helper.
            e.Value = this.ToString(sender, this.sp_conAnalisisItem.linea, true).ToString();
        }

        public void Text64__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row balance computed per row, not as a running total. For example, debe 500 with
            // haber 0 prints 500, and debe 0 with haber 200 prints -200, both through Text64's
            // TextFormat.
            e.Value = this.Text64.TextFormat.Format(this.CheckExcelValue(sender, (this.sp_conAnalisisItem.debe - this.sp_conAnalisisItem.haber)));
        }

        public void Text65__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Repeats the item code on every data row, next to the item name from Text70.
            e.Value = this.ToString(sender, this.sp_conAnalisisItem.codItem, true).ToString();
        }

        public void Text70__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender, this.sp_conAnalisisItem.Item, true).ToString();
        }

        public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Label for the account total line, passed through Text80's format.
            e.Value = this.Text80.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }

        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // This account footer sums the debit over the whole account group, with the sum
            // deferred and resolved in Text81_GetValue_End.
            e.Value = "#%#{Sum(sp_conAnalisisItem.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text81_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same conversion as Text48_GetValue_End, applied to Text81_Sum and Text81's
            // TextFormat.
            return this.Text81.TextFormat.Format(this.CheckExcelValue(sender,  ((decimal)(StiReport.ChangeType(this.Text81_Sum.GetValue(), typeof(decimal), true))   ))); 
        }

        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Like the debit figure beside it, this credit sum is aggregated over the whole account
            // group and resolved after rendering in Text82_GetValue_End.
            e.Value = "#%#{Sum(sp_conAnalisisItem.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text82_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same conversion for the credit total, using Text82_Sum and Text82's TextFormat.
            return this.Text82.TextFormat.Format(this.CheckExcelValue(sender,  ((decimal)(StiReport.ChangeType(this.Text82_Sum.GetValue(), typeof(decimal), true))   ))); 
        }

        public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account balance: total debit minus total credit, using the same Sum without a band
            // argument as Text81 and Text82.
            e.Value = "#%#{Sum(sp_conAnalisisItem.debe)-Sum(sp_conAnalisisItem.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text83_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Subtracts Text83_Sum2 from Text83_Sum1 after converting both to decimal, then
            // formats the result with Text83's TextFormat. For example, a debit of 2000 and a
            // credit of 2500 give -500.
            return this.Text83.TextFormat.Format(this.CheckExcelValue(sender,  (((decimal)(StiReport.ChangeType(this.Text83_Sum1.GetValue(), typeof(decimal), true)) - (decimal)(StiReport.ChangeType(this.Text83_Sum2.GetValue(), typeof(decimal), true))  )     ))); 
        }

        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Label for the grand total line.
            e.Value = this.Text87.TextFormat.Format(this.CheckExcelValue(sender, "Total General"));
        }

        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Grand debit total. The Sum is scoped to DataBand1, the data band declared under the
            // Por_Cuenta page, so it covers every row that band prints rather than a single group.
            e.Value = "#%#{Sum(DataBand1,sp_conAnalisisItem.debe)}";
            e.StoreToPrinted = true;
        }

        public string Text84_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converted to decimal and formatted like the other totals, through Text84's
            // TextFormat.
            return this.Text84.TextFormat.Format(this.CheckExcelValue(sender,  ((decimal)(StiReport.ChangeType(this.Text84_Sum.GetValue(), typeof(decimal), true))   ))); 
        }

        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Grand credit total over the same DataBand1 rows as Text84.
            e.Value = "#%#{Sum(DataBand1,sp_conAnalisisItem.haber)}";
            e.StoreToPrinted = true;
        }

        public string Text85_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Last stage of the grand credit total: the decimal sum passes through CheckExcelValue
            // and then Text85's TextFormat.
            return this.Text85.TextFormat.Format(this.CheckExcelValue(sender,  ((decimal)(StiReport.ChangeType(this.Text85_Sum.GetValue(), typeof(decimal), true))   ))); 
        }
    }
}
