/*
 * Builds the printed output of a tabular report made of several pages. Each page has a header
 * block with the company's details and a table with one line per record from that page's own data
 * source. The public fields hold the pages, the bands, the text components and the typed data
 * sources. Each TextNN__GetValue handler writes into e.Value the text its component prints: a
 * fixed caption, a company value from the current sp_Registro_Sel row, or a column of the current
 * row of the page's source. Dates and amounts go through the component's TextFormat, and type
 * codes become labels through a Switch. Page numbers take two passes: a placeholder is stored
 * while rendering, and the matching _GetValue_End method supplies PageNofM once the total is
 * known.
 */
using System;
using System.ComponentModel;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// The handlers below read fields such as sp_Registro_Sel and the TextNN components
        /// directly. These must be assigned before rendering starts, or the first handler that
        /// touches an unset one throws NullReferenceException.
        /// </summary>
        public Report()
        {
            this.InitializeComponent();
        }

        #region StiReport Designer generated code - do not modify
        #region Component Designer generated code
        public string RutEmpresa;
        public int Periodo;
        /// <summary>
        /// Each StiPage field is followed in the list by the components declared with it, in this
        /// order: a page header band with its texts, a page footer band, a header band for column
        /// captions, a data band for the rows, and a watermark. The Descuadre page uses the bands
        /// numbered 4.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage Descuadre;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand4;
        public Stimulsoft.Report.Components.StiText Text81;
        public Stimulsoft.Report.Components.StiText Text82;
        public Stimulsoft.Report.Components.StiText Text83;
        public Stimulsoft.Report.Components.StiText Text84;
        public Stimulsoft.Report.Components.StiText Text85;
        public Stimulsoft.Report.Components.StiText Text86;
        public Stimulsoft.Report.Components.StiText Text87;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand4;
        public Stimulsoft.Report.Components.StiText Text88;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand4;
        public Stimulsoft.Report.Components.StiText Text94;
        public Stimulsoft.Report.Components.StiText Text95;
        public Stimulsoft.Report.Components.StiText Text96;
        public Stimulsoft.Report.Components.StiText Text97;
        public Stimulsoft.Report.Components.StiText Text98;
        public Stimulsoft.Report.Components.StiText Text99;
        public Stimulsoft.Report.Components.StiText Text101;
        /// <summary>
        /// Rows on this page come from sp_conTestDatosComprobanteDescuadrado, the source read by
        /// the handlers for Text102 through Text110, which are declared after this band. The band
        /// prints one set of those texts per record.
        /// </summary>
        public Stimulsoft.Report.Components.StiDataBand DataBand4;
        public Stimulsoft.Report.Components.StiText Text102;
        public Stimulsoft.Report.Components.StiText Text103;
        public Stimulsoft.Report.Components.StiText Text104;
        public Stimulsoft.Report.Components.StiText Text105;
        public Stimulsoft.Report.Components.StiText Text107;
        public Stimulsoft.Report.Components.StiText Text108;
        public Stimulsoft.Report.Components.StiText Text110;
        public Stimulsoft.Report.Components.StiWatermark Descuadre_Watermark;
        /// <summary>
        /// Same layout as Descuadre, but its page bands are numbered 3 and its data band is
        /// DataBand2. Band suffixes do not follow page order, so match a band to its page by where
        /// it is declared, not by its number.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage Cuenta;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand3;
        public Stimulsoft.Report.Components.StiText Text33;
        public Stimulsoft.Report.Components.StiText Text34;
        public Stimulsoft.Report.Components.StiText Text35;
        public Stimulsoft.Report.Components.StiText Text36;
        public Stimulsoft.Report.Components.StiText Text38;
        public Stimulsoft.Report.Components.StiText Text39;
        public Stimulsoft.Report.Components.StiText Text40;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand3;
        public Stimulsoft.Report.Components.StiText Text42;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand3;
        public Stimulsoft.Report.Components.StiText Text43;
        public Stimulsoft.Report.Components.StiText Text44;
        public Stimulsoft.Report.Components.StiText Text45;
        public Stimulsoft.Report.Components.StiText Text46;
        public Stimulsoft.Report.Components.StiText Text47;
        public Stimulsoft.Report.Components.StiText Text48;
        /// <summary>
        /// Fed by sp_conTestDatosCuentasComprobantes through Text16 to Text23. That is six row
        /// values, matching the six captions declared under HeaderBand3.
        /// </summary>
        public Stimulsoft.Report.Components.StiDataBand DataBand2;
        public Stimulsoft.Report.Components.StiText Text16;
        public Stimulsoft.Report.Components.StiText Text17;
        public Stimulsoft.Report.Components.StiText Text20;
        public Stimulsoft.Report.Components.StiText Text21;
        public Stimulsoft.Report.Components.StiText Text22;
        public Stimulsoft.Report.Components.StiText Text23;
        public Stimulsoft.Report.Components.StiWatermark Cuenta_Watermark;
        /// <summary>
        /// The Ctacte page uses the bands numbered 6. Its header band declares eight captions and
        /// its data band declares eight row texts, two more than the Cuenta page, for the cta cte
        /// values.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage Ctacte;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand6;
        public Stimulsoft.Report.Components.StiText Text147;
        public Stimulsoft.Report.Components.StiText Text148;
        public Stimulsoft.Report.Components.StiText Text149;
        public Stimulsoft.Report.Components.StiText Text150;
        public Stimulsoft.Report.Components.StiText Text151;
        public Stimulsoft.Report.Components.StiText Text152;
        public Stimulsoft.Report.Components.StiText Text153;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand6;
        public Stimulsoft.Report.Components.StiText Text154;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand6;
        public Stimulsoft.Report.Components.StiText Text160;
        public Stimulsoft.Report.Components.StiText Text161;
        public Stimulsoft.Report.Components.StiText Text162;
        public Stimulsoft.Report.Components.StiText Text163;
        public Stimulsoft.Report.Components.StiText Text164;
        public Stimulsoft.Report.Components.StiText Text165;
        public Stimulsoft.Report.Components.StiText Text166;
        public Stimulsoft.Report.Components.StiText Text167;
        public Stimulsoft.Report.Components.StiDataBand DataBand6;
        public Stimulsoft.Report.Components.StiText Text168;
        public Stimulsoft.Report.Components.StiText Text169;
        public Stimulsoft.Report.Components.StiText Text170;
        public Stimulsoft.Report.Components.StiText Text171;
        public Stimulsoft.Report.Components.StiText Text172;
        public Stimulsoft.Report.Components.StiText Text173;
        public Stimulsoft.Report.Components.StiText Text174;
        public Stimulsoft.Report.Components.StiText Text176;
        public Stimulsoft.Report.Components.StiWatermark Ctacte_Watermark;
        /// <summary>
        /// Unlike the first three pages, the Marcas footer band declares five texts (Text109 and
        /// Text111 to Text114), not one. Its header band and data band each declare sixteen texts,
        /// and their numbers are not in sequence: Text133 to Text136 come before Text123, and
        /// Text129 comes before Text128.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage Marcas;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand5;
        public Stimulsoft.Report.Components.StiText Text89;
        public Stimulsoft.Report.Components.StiText Text90;
        public Stimulsoft.Report.Components.StiText Text91;
        public Stimulsoft.Report.Components.StiText Text92;
        public Stimulsoft.Report.Components.StiText Text93;
        public Stimulsoft.Report.Components.StiText Text100;
        public Stimulsoft.Report.Components.StiText Text106;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand5;
        public Stimulsoft.Report.Components.StiText Text109;
        public Stimulsoft.Report.Components.StiText Text111;
        public Stimulsoft.Report.Components.StiText Text112;
        public Stimulsoft.Report.Components.StiText Text113;
        public Stimulsoft.Report.Components.StiText Text114;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand5;
        public Stimulsoft.Report.Components.StiText Text115;
        public Stimulsoft.Report.Components.StiText Text116;
        public Stimulsoft.Report.Components.StiText Text117;
        public Stimulsoft.Report.Components.StiText Text118;
        public Stimulsoft.Report.Components.StiText Text119;
        public Stimulsoft.Report.Components.StiText Text120;
        public Stimulsoft.Report.Components.StiText Text121;
        public Stimulsoft.Report.Components.StiText Text122;
        public Stimulsoft.Report.Components.StiText Text133;
        public Stimulsoft.Report.Components.StiText Text134;
        public Stimulsoft.Report.Components.StiText Text135;
        public Stimulsoft.Report.Components.StiText Text136;
        public Stimulsoft.Report.Components.StiText Text123;
        public Stimulsoft.Report.Components.StiText Text137;
        public Stimulsoft.Report.Components.StiText Text138;
        public Stimulsoft.Report.Components.StiText Text139;
        public Stimulsoft.Report.Components.StiDataBand DataBand5;
        public Stimulsoft.Report.Components.StiText Text124;
        public Stimulsoft.Report.Components.StiText Text125;
        public Stimulsoft.Report.Components.StiText Text126;
        public Stimulsoft.Report.Components.StiText Text127;
        public Stimulsoft.Report.Components.StiText Text131;
        public Stimulsoft.Report.Components.StiText Text132;
        public Stimulsoft.Report.Components.StiText Text140;
        public Stimulsoft.Report.Components.StiText Text141;
        public Stimulsoft.Report.Components.StiText Text142;
        public Stimulsoft.Report.Components.StiText Text143;
        public Stimulsoft.Report.Components.StiText Text129;
        public Stimulsoft.Report.Components.StiText Text130;
        public Stimulsoft.Report.Components.StiText Text128;
        public Stimulsoft.Report.Components.StiText Text144;
        public Stimulsoft.Report.Components.StiText Text145;
        public Stimulsoft.Report.Components.StiText Text146;
        public Stimulsoft.Report.Components.StiWatermark Marcas_Watermark;
        /// <summary>
        /// The Item page pairs PageHeaderBand2 with DataBand1. Its footer declares five texts, and
        /// its header band and data band each declare nine. The captions are also numbered out of
        /// sequence: Text19 comes before Text18.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage Item;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand2;
        public Stimulsoft.Report.Components.StiText Text2;
        public Stimulsoft.Report.Components.StiText Text3;
        public Stimulsoft.Report.Components.StiText Text4;
        public Stimulsoft.Report.Components.StiText Text5;
        public Stimulsoft.Report.Components.StiText Text6;
        public Stimulsoft.Report.Components.StiText Text7;
        public Stimulsoft.Report.Components.StiText Text8;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand2;
        public Stimulsoft.Report.Components.StiText Text15;
        public Stimulsoft.Report.Components.StiText Text73;
        public Stimulsoft.Report.Components.StiText Text74;
        public Stimulsoft.Report.Components.StiText Text75;
        public Stimulsoft.Report.Components.StiText Text76;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand2;
        public Stimulsoft.Report.Components.StiText Text1;
        public Stimulsoft.Report.Components.StiText Text9;
        public Stimulsoft.Report.Components.StiText Text10;
        public Stimulsoft.Report.Components.StiText Text11;
        public Stimulsoft.Report.Components.StiText Text12;
        public Stimulsoft.Report.Components.StiText Text19;
        public Stimulsoft.Report.Components.StiText Text18;
        public Stimulsoft.Report.Components.StiText Text13;
        public Stimulsoft.Report.Components.StiText Text14;
        public Stimulsoft.Report.Components.StiDataBand DataBand1;
        public Stimulsoft.Report.Components.StiText Text24;
        public Stimulsoft.Report.Components.StiText Text25;
        public Stimulsoft.Report.Components.StiText Text26;
        public Stimulsoft.Report.Components.StiText Text27;
        public Stimulsoft.Report.Components.StiText Text28;
        public Stimulsoft.Report.Components.StiText Text29;
        public Stimulsoft.Report.Components.StiText Text30;
        public Stimulsoft.Report.Components.StiText Text31;
        public Stimulsoft.Report.Components.StiText Text32;
        public Stimulsoft.Report.Components.StiWatermark Item_Watermark;
        /// <summary>
        /// The Unineg page uses the page bands numbered 1 and the data band numbered 3. It has nine
        /// captions (Text55 to Text63) and nine row texts (Text64 to Text72), and its footer again
        /// declares five texts.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage Unineg;
        public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;
        public Stimulsoft.Report.Components.StiText Text37;
        public Stimulsoft.Report.Components.StiText Text41;
        public Stimulsoft.Report.Components.StiText Text49;
        public Stimulsoft.Report.Components.StiText Text50;
        public Stimulsoft.Report.Components.StiText Text51;
        public Stimulsoft.Report.Components.StiText Text52;
        public Stimulsoft.Report.Components.StiText Text53;
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand1;
        public Stimulsoft.Report.Components.StiText Text54;
        public Stimulsoft.Report.Components.StiText Text77;
        public Stimulsoft.Report.Components.StiText Text78;
        public Stimulsoft.Report.Components.StiText Text79;
        public Stimulsoft.Report.Components.StiText Text80;
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand1;
        public Stimulsoft.Report.Components.StiText Text55;
        public Stimulsoft.Report.Components.StiText Text56;
        public Stimulsoft.Report.Components.StiText Text57;
        public Stimulsoft.Report.Components.StiText Text58;
        public Stimulsoft.Report.Components.StiText Text59;
        public Stimulsoft.Report.Components.StiText Text60;
        public Stimulsoft.Report.Components.StiText Text61;
        public Stimulsoft.Report.Components.StiText Text62;
        public Stimulsoft.Report.Components.StiText Text63;
        public Stimulsoft.Report.Components.StiDataBand DataBand3;
        public Stimulsoft.Report.Components.StiText Text64;
        public Stimulsoft.Report.Components.StiText Text65;
        public Stimulsoft.Report.Components.StiText Text66;
        public Stimulsoft.Report.Components.StiText Text67;
        public Stimulsoft.Report.Components.StiText Text68;
        public Stimulsoft.Report.Components.StiText Text69;
        public Stimulsoft.Report.Components.StiText Text70;
        public Stimulsoft.Report.Components.StiText Text71;
        public Stimulsoft.Report.Components.StiText Text72;
        public Stimulsoft.Report.Components.StiWatermark Unineg_Watermark;

        public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;
        /// <summary>
        /// Company record behind every page-header handler in this class. empresa, rutemp, digemp,
        /// diremp, Comuna, ciudad, giremp and fonemp1 are read from whichever of its rows is
        /// current when a header prints.
        /// </summary>
        public sp_Registro_SelDataSource sp_Registro_Sel;
        /// <summary>
        /// Row source for the Cuenta page. Its periodo, mes, tipo, numero, linea and cuenta columns
        /// are read by Text16 to Text23.
        /// </summary>
        public sp_conTestDatosCuentasComprobantesDataSource sp_conTestDatosCuentasComprobantes;
        public sp_conTestDatosItemComprobantesDataSource sp_conTestDatosItemComprobantes;
        public sp_conTestDatosUninegPlanCuentasDataSource sp_conTestDatosUninegPlanCuentas;
        public VerdaderoDataSource Verdadero;
        /// <summary>
        /// Row source for the Descuadre page. Besides the row keys, it supplies debe, haber and
        /// diferencia, which the handlers format through each component's TextFormat.
        /// </summary>
        public sp_conTestDatosComprobanteDescuadradoDataSource sp_conTestDatosComprobanteDescuadrado;
        public sp_conTestDatosMarcasComprobanteDataSource sp_conTestDatosMarcasComprobante;
        /// <summary>
        /// Row source for the Ctacte page. It has the same key columns as the Cuenta source plus
        /// ctacte and ctacteExist.
        /// </summary>
        public sp_conTestDatosCtacteComprobantesDataSource sp_conTestDatosCtacteComprobantes;
        #endregion Component Designer generated code
        #region test_consistencia_cuentas_comprobantes_items_Event 
        /// <summary>
        /// Constant title for the Descuadre page header. Like every handler here, it only sets
        /// e.Value, and the component prints that value as its text.
        /// </summary>
        public void Text81__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "ANALISIS COMPROBANTES CON DESCUADRE";
        }

        public void Text82__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The date comes from Today, and its display format comes from Text82's TextFormat.
            // Change the format on the component, not in this handler.
            e.Value = Text82.TextFormat.Format(CheckExcelValue(sender, Today));
        }

        public void Text83__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Header values come from the current row of sp_Registro_Sel. The same header handlers
            // are repeated for every page of the report, so any change to the header must be
            // copied to each page's set.
            e.Value = ToString(sender, sp_Registro_Sel.empresa, true);
        }

        public void Text84__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // N0 groups the number into thousands with no decimals, using the current culture's
            // group separator. For example, 12345678 prints as 12.345.678 under a culture that
            // groups with dots and as 12,345,678 under one that uses commas. The digemp value is
            // appended after " - " without any formatting.
            e.Value = "Rut: " + ToString(sender, Format("{0:N0}",sp_Registro_Sel.rutemp), true) + " - " + ToString(sender, sp_Registro_Sel.digemp, true);
        }

        public void Text85__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Address, comuna and city are joined with " - " even when one of them is empty. An
            // empty comuna therefore prints as "address -  - city".
            e.Value = ToString(sender, sp_Registro_Sel.diremp, true) + " - " + ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + ToString(sender, sp_Registro_Sel.ciudad, true) + "";
        }

        public void Text86__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // giremp is printed on its own, with no label and no format string, so the value
            // appears as the source returns it.
            e.Value = ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text87__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The label and its spacing are fixed text. fonemp1 is printed as delivered, with no
            // formatting.
            e.Value = "Teléfono:    " + ToString(sender, sp_Registro_Sel.fonemp1, true);
        }
        public void Text88__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The total page count is not known until the whole report has been rendered. So this
            // handler only stores a placeholder in the printed page, and Text88_GetValue_End later
            // fills in the real value. StoreToPrinted marks the value for that later pass. Without
            // the end handler the raw placeholder text would be left on the page.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Runs after rendering, once PageNofM knows the total. With three pages, the second page
        /// gets its own number 2 together with the total 3.
        /// </summary>
        public string Text88_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // The string returned here replaces the placeholder stored by Text88__GetValue.
            // Reading PageNofM at this point, instead of in the first pass, is what lets the total
            // be correct.
            return ToString(sender, PageNofM, true);
        }
        public void Text94__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption for the haber amount column, which Text108 fills for each row.
            e.Value = "Haber";
        }

        public void Text95__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption for the debe amount column, which Text107 fills for each row.
            e.Value = "Debe";
        }

        public void Text96__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Header texts such as "N° Comprobante" and "Teléfono" contain non-ASCII characters.
            // The file has to be saved in an encoding that keeps them, or the printed headers
            // change.
            e.Value = "N° Comprobante";
        }

        public void Text97__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption for the type label that Text104 produces from the numeric tipo code.
            e.Value = "Tipo";
        }

        public void Text98__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption for the mes value printed by Text103.
            e.Value = "Mes";
        }

        public void Text99__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The trailing CR LF is part of the value, so the header cell holds a second, empty
            // line. The same text is used for the Periodo heading on the other pages.
            e.Value = "Periodo\r\n";
        }

        public void Text101__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption for the diferencia value printed by Text110, which is taken from the source
            // as it stands.
            e.Value = "Diferencia";
        }       

        public void Text102__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row handlers read the current row of sp_conTestDatosComprobanteDescuadrado. They
            // only give row values while the band is iterating that source.
            e.Value = ToString(sender, sp_conTestDatosComprobanteDescuadrado.periodo, true);
        }

        public void Text103__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // mes and periodo are separate columns of the row. Neither is derived from the other
            // in this code.
            e.Value = ToString(sender, sp_conTestDatosComprobanteDescuadrado.mes, true);
        }

        public void Text104__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Maps the voucher type code to its label: 1 INGRESO, 2 EGRESO, 3 TRASPASO. A code
            // outside 1 to 3 matches none of the three conditions, so no type label is printed for
            // that row.
            e.Value = ToString(sender, StiFunctionsProgrammingShortcut.Switch(sp_conTestDatosComprobanteDescuadrado.tipo == 1, "INGRESO", sp_conTestDatosComprobanteDescuadrado.tipo == 2, "EGRESO", sp_conTestDatosComprobanteDescuadrado.tipo == 3, "TRASPASO"), true);
        }

        public void Text105__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unlike rutemp in the header, numero is not passed through {0:N0}. A value of 12345
            // therefore prints as 12345, with no group separator.
            e.Value = ToString(sender, sp_conTestDatosComprobanteDescuadrado.numero, true);
        }

        public void Text107__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // How the amount is displayed (decimals, separators) is set by Text107's TextFormat,
            // not here.
            e.Value = Text107.TextFormat.Format(CheckExcelValue(sender, sp_conTestDatosComprobanteDescuadrado.debe));
        }

        public void Text108__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // How the amount is displayed is set by Text108's TextFormat.
            e.Value = Text108.TextFormat.Format(CheckExcelValue(sender, sp_conTestDatosComprobanteDescuadrado.haber));
        }

        public void Text110__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The difference is taken from the data source as delivered. The report does not
            // compute debe minus haber, and nothing here checks this value against the two columns
            // before it.
            e.Value = Text110.TextFormat.Format(CheckExcelValue(sender, sp_conTestDatosComprobanteDescuadrado.diferencia));
        }


        public void Text33__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Constant title for the Cuenta page header. The company lines below it repeat the
            // Descuadre header handlers one for one.
            e.Value = "ANALISIS CUENTAS COMPROBANTES";
        }

        public void Text34__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same date handling as Text82. The format belongs to Text34's TextFormat.
            e.Value = Text34.TextFormat.Format(CheckExcelValue(sender, Today));
        }

        public void Text35__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same empresa value as Text83, read from the current sp_Registro_Sel row.
            e.Value = ToString(sender, sp_Registro_Sel.empresa, true);
        }

        public void Text36__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same RUT format as Text84. A change to one copy has to be made in all of them.
            e.Value = "Rut: " + ToString(sender, Format("{0:N0}",sp_Registro_Sel.rutemp), true) + " - " + ToString(sender, sp_Registro_Sel.digemp, true);
        }

        public void Text38__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same joining as Text85: an empty part still leaves its " - " separators.
            e.Value = ToString(sender, sp_Registro_Sel.diremp, true) + " - " + ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + ToString(sender, sp_Registro_Sel.ciudad, true) + "";
        }

        public void Text39__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same giremp value as Text86, printed without a label or format.
            e.Value = ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text40__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same label and spacing as Text87. If the phone line changes, update every page's
            // copy.
            e.Value = "Teléfono:    " + ToString(sender, sp_Registro_Sel.fonemp1, true);
        }
        public void Text42__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same two-step page numbering as Text88. Keep this pair in step with
            // Text42_GetValue_End.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Second pass for Text42. It returns PageNofM once the total page count is known,
        /// replacing the stored placeholder.
        /// </summary>
        public string Text42_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return ToString(sender, PageNofM, true);
        }
        public void Text43__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption over the type label that Text20 maps from tipo.
            e.Value = "Tipo";
        }

        public void Text44__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same "Periodo" text with a trailing CR LF as Text99, so this caption cell also holds
            // an empty second line.
            e.Value = "Periodo\r\n";
        }

        public void Text45__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Mes";
        }

        public void Text46__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption for the linea value printed by Text22. The Descuadre page has no such
            // column.
            e.Value = "Linea";
        }

        public void Text47__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption for the numero value printed by Text21.
            e.Value = "N° Comprobante";
        }

        public void Text48__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption for the cuenta value printed by Text23.
            e.Value = "Cuenta";
        }

        public void Text16__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row handlers for this page read the current row of
            // sp_conTestDatosCuentasComprobantes. They only give row values while the band is
            // iterating that source.
            e.Value = ToString(sender, sp_conTestDatosCuentasComprobantes.periodo, true);
        }

        public void Text17__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // mes for the current row, printed exactly as the source returns it.
            e.Value = ToString(sender, sp_conTestDatosCuentasComprobantes.mes, true);
        }

        public void Text20__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same type mapping as Text104, applied to this page's source. A new type code has to
            // be added to every copy of this Switch.
            e.Value = ToString(sender, StiFunctionsProgrammingShortcut.Switch(sp_conTestDatosCuentasComprobantes.tipo == 1, "INGRESO", sp_conTestDatosCuentasComprobantes.tipo == 2, "EGRESO", sp_conTestDatosCuentasComprobantes.tipo == 3, "TRASPASO"), true);
        }

        public void Text21__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // numero is printed as delivered, without the thousands grouping used for the RUT in
            // the header.
            e.Value = ToString(sender, sp_conTestDatosCuentasComprobantes.numero, true);
        }

        public void Text22__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // linea for the current row. Together with numero, it identifies the voucher line
            // being listed.
            e.Value = ToString(sender, sp_conTestDatosCuentasComprobantes.linea, true);
        }

        public void Text23__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // cuenta is printed through ToString with no TextFormat, so no number formatting is
            // applied to it.
            e.Value = ToString(sender, sp_conTestDatosCuentasComprobantes.cuenta, true);
        }

        public void Text147__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Constant title for the Ctacte page header.
            e.Value = "ANALISIS CTA CTE COMPROBANTES";
        }

        public void Text148__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same date handling as Text82. The format belongs to Text148's TextFormat.
            e.Value = Text148.TextFormat.Format(CheckExcelValue(sender, Today));
        }

        public void Text149__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same empresa value as Text83, read from the current sp_Registro_Sel row.
            e.Value = ToString(sender, sp_Registro_Sel.empresa, true);
        }

        public void Text150__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same RUT format as Text84.
            e.Value = "Rut: " + ToString(sender, Format("{0:N0}",sp_Registro_Sel.rutemp), true) + " - " + ToString(sender, sp_Registro_Sel.digemp, true);
        }

        public void Text151__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same joining as Text85: an empty part still leaves its " - " separators.
            e.Value = ToString(sender, sp_Registro_Sel.diremp, true) + " - " + ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + ToString(sender, sp_Registro_Sel.ciudad, true) + "";
        }

        public void Text152__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same giremp value as Text86, printed without a label or format.
            e.Value = ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text153__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same phone line as Text87, with the same fixed label and spacing.
            e.Value = "Teléfono:    " + ToString(sender, sp_Registro_Sel.fonemp1, true);
        }
        /// <summary>
        /// Same two-step page numbering as Text88. Keep this pair in step with
        /// Text154_GetValue_End.
        /// </summary>
        public void Text154__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }
        /// <summary>
        /// Second pass for Text154. It returns PageNofM after rendering, in place of the stored
        /// placeholder.
        /// </summary>
        public string Text154_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return ToString(sender, PageNofM, true);
        }
        public void Text160__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The captions Text160 to Text165 are declared in exactly the reverse of the row
            // texts' order: Cuenta, Linea, N° Comprobante, Tipo, Mes, Periodo. Match each caption
            // to its column by the text, not by the number.
            e.Value = "Cuenta";
        }

        public void Text161__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Linea";
        }

        public void Text162__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "N° Comprobante";
        }

        public void Text163__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Tipo";
        }

        public void Text164__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Mes";
        }

        public void Text165__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same "Periodo" text with a trailing CR LF as Text99, so this caption cell also holds
            // an empty second line.
            e.Value = "Periodo\r\n";
        }

        public void Text166__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Text166 and Text167 both print "Cta Cte". The row band carries two cta cte values:
            // ctacte in Text174 and ctacteExist in Text176.
            e.Value = "Cta Cte";
        }

        public void Text167__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same caption as Text166. Editing one of the two leaves the other unchanged.
            e.Value = "Cta Cte";
        }

        public void Text168__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Row handlers for this page read the current row of
            // sp_conTestDatosCtacteComprobantes. They only give row values while the band is
            // iterating that source.
            e.Value = ToString(sender, sp_conTestDatosCtacteComprobantes.periodo, true);
        }

        public void Text169__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // mes for the current Ctacte row, printed exactly as the source returns it.
            e.Value = ToString(sender, sp_conTestDatosCtacteComprobantes.mes, true);
        }

        public void Text170__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Switch tests its conditions in order and returns the value after the first one that
            // is true. For tipo 2, the first test fails and the second gives "EGRESO". A tipo of 0
            // or 4 passes none of the tests, as in Text104.
            e.Value = ToString(sender, StiFunctionsProgrammingShortcut.Switch(sp_conTestDatosCtacteComprobantes.tipo == 1, "INGRESO",sp_conTestDatosCtacteComprobantes.tipo == 2,"EGRESO",sp_conTestDatosCtacteComprobantes.tipo == 3, "TRASPASO"), true);
        }

        public void Text171__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // numero for the current row, printed without group separators.
            e.Value = ToString(sender, sp_conTestDatosCtacteComprobantes.numero, true);
        }

        public void Text172__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // linea for the current row, printed as delivered.
            e.Value = ToString(sender, sp_conTestDatosCtacteComprobantes.linea, true);
        }

        public void Text173__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // cuenta for the current row, printed with no TextFormat.
            e.Value = ToString(sender, sp_conTestDatosCtacteComprobantes.cuenta, true);
        }

        public void Text174__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // ctacte is printed through ToString with no format. The value is not compared with
            // ctacteExist anywhere in this code.
            e.Value = ToString(sender, sp_conTestDatosCtacteComprobantes.ctacte, true);
        }

        public void Text176__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // ctacteExist is printed as the source delivers it. Its type decides how it reads on
            // the page, because no format or mapping is applied here.
            e.Value = ToString(sender, sp_conTestDatosCtacteComprobantes.ctacteExist, true);
        }

        public void Text89__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Constant title for the Marcas page header.
            e.Value = "ANALISIS MARCAS COMPROBANTES";
        }

        public void Text90__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same date handling as Text82. The format belongs to Text90's TextFormat.
            e.Value = Text90.TextFormat.Format(CheckExcelValue(sender, Today));
        }

        public void Text91__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same empresa value as Text83, read from the current sp_Registro_Sel row.
            e.Value = ToString(sender, sp_Registro_Sel.empresa, true);
        }

        public void Text92__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same RUT format as Text84.
            e.Value = "Rut: " + ToString(sender, Format("{0:N0}",sp_Registro_Sel.rutemp), true) + " - " + ToString(sender, sp_Registro_Sel.digemp, true);
        }

        public void Text93__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same joining as Text85: an empty part still leaves its " - " separators.
            e.Value = ToString(sender, sp_Registro_Sel.diremp, true) + " - " + ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + ToString(sender, sp_Registro_Sel.ciudad, true) + "";
        }

        public void Text100__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same giremp value as Text86, printed without a label or format.
            e.Value = ToString(sender, sp_Registro_Sel.giremp, true);
        }
        #endregion test_consistencia_cuentas_comprobantes_items_Event
        #endregion StiReport Designer generated code
    }
}
