// Report "Test de Datos" (conTestDatos.dll): the handlers the components of the Marcas, Item and Unineg pages are
// wired to, written like the Descuadre, Cuenta and Ctacte ones.
using System;
using Stimulsoft.Report;
using Stimulsoft.Report.Dictionary;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Builds the phone line of the Marcas page header from the row that sp_Registro_Sel is on.
        /// The label "Teléfono:" and its four spaces are fixed text placed ahead of whatever
        /// ToString returns for fonemp1. Text8 and Text53 repeat this line on the Item and Unineg
        /// pages, so a change to the label has to be made in all three handlers to keep the pages
        /// alike.
        /// </summary>
        public void Text106__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Teléfono:    " + ToString(sender, sp_Registro_Sel.fonemp1, true);
        }

        /// <summary>
        /// The total page count is not known while pages are still being built. This handler
        /// therefore returns only the "#%#{PageNofM}" marker and sets StoreToPrinted, which keeps
        /// the printed component so it can be filled in later. The real text comes from
        /// Text109_GetValue_End once ReportWordsToEnd__EndRender gives this component that
        /// delegate.
        /// </summary>
        public void Text109__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Runs only through the delegate set in ReportWordsToEnd__EndRender, after rendering, when
        /// PageNofM can be evaluated for the finished report. Text15_GetValue_End and
        /// Text54_GetValue_End do the same for the Item and Unineg pages. If a page-number text is
        /// added or renamed, it needs both a handler that sets StoreToPrinted and a line in
        /// ReportWordsToEnd__EndRender, or it keeps its marker.
        /// </summary>
        public string Text109_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return ToString(sender, PageNofM, true);
        }

        /// <summary>
        /// The fixed texts "Marca correcta" and "Marca con error" only name the two states a mark
        /// can have. Nothing in these handlers decides which state a row is in. Text73/Text74 and
        /// Text77/Text78 return the same two strings on the other pages.
        /// </summary>
        public void Text111__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca correcta";
        }

        public void Text112__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca con error";
        }

        /// <summary>
        /// The value ends in CR LF, so the header cell holds a second, empty line after "Periodo".
        /// Text1 and Text55 use the identical string, so editing only this one would make the three
        /// pages' headers differ.
        /// </summary>
        public void Text121__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Periodo\r\n";
        }

        public void Text120__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Mes";
        }

        public void Text119__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Tipo";
        }

        /// <summary>
        /// "N°", "Teléfono" and "Análisis" are literal non-ASCII characters in this source. The
        /// file has to be saved in an encoding that keeps them, or the printed headers come out
        /// garbled.
        /// </summary>
        public void Text118__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "N° Comprobante";
        }

        public void Text117__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Linea";
        }

        public void Text116__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta";
        }

        public void Text138__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cta Cte";
        }

        /// <summary>
        /// Five header handlers return the same text "Marca": Text139, Text137, Text122, Text134
        /// and Text136. Five mark fields are read further down: marcaCtacte, marcaDocumento,
        /// marcaMoneda, marcaAnalisis and marcaFlujo. Which header sits over which column is
        /// decided by the report layout, not by these handler names.
        /// </summary>
        public void Text139__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca";
        }

        public void Text123__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Documento";
        }

        public void Text137__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca";
        }

        public void Text115__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Moneda";
        }

        public void Text122__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca";
        }

        public void Text133__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Análisis";
        }

        public void Text134__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca";
        }

        public void Text135__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Flujo";
        }

        public void Text136__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca";
        }

        /// <summary>
        /// From here on, the Marcas page handlers read the current row of
        /// sp_conTestDatosMarcasComprobante. Each is evaluated for every row the data band prints.
        /// Each passes its component as sender to ToString, so the value becomes text in the
        /// context of that component.
        /// </summary>
        public void Text124__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.periodo, true);
        }

        public void Text125__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.mes, true);
        }

        /// <summary>
        /// Switch checks its condition/value pairs in order. A tipo of 1 gives "INGRESO", 2 gives
        /// "EGRESO" and 3 gives "TRASPASO". Any other tipo matches none of the three pairs, so the
        /// cell gets whatever Switch yields when nothing matches. Text26 and Text66 hold the same
        /// mapping, so a new tipo code must be added to all three calls.
        /// </summary>
        public void Text126__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, StiFunctionsProgrammingShortcut.Switch(sp_conTestDatosMarcasComprobante.tipo == 1, "INGRESO", sp_conTestDatosMarcasComprobante.tipo == 2, "EGRESO", sp_conTestDatosMarcasComprobante.tipo == 3, "TRASPASO"), true);
        }

        public void Text127__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.numero, true);
        }

        public void Text131__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.linea, true);
        }

        public void Text132__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.cuenta, true);
        }

        public void Text140__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.ctacte, true);
        }

        /// <summary>
        /// The data fields come in value/mark pairs: ctacte with marcaCtacte, num_docto with
        /// marcaDocumento, moneda with marcaMoneda, analisis with marcaAnalisis, and flujo with
        /// marcaFlujo. Each mark is printed exactly as ToString renders it, with no mapping to
        /// words as is done for tipo.
        /// </summary>
        public void Text141__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.marcaCtacte, true);
        }

        public void Text142__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.num_docto, true);
        }

        public void Text143__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.marcaDocumento, true);
        }

        public void Text129__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.moneda, true);
        }

        public void Text130__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.marcaMoneda, true);
        }

        public void Text128__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.analisis, true);
        }

        public void Text144__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.marcaAnalisis, true);
        }

        public void Text145__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.flujo, true);
        }

        public void Text146__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosMarcasComprobante.marcaFlujo, true);
        }

        /// <summary>
        /// The Item page begins here, and its header handlers mirror those of the Marcas page. Only
        /// the title and the data source of the body differ. The title is fixed text and does not
        /// depend on any parameter.
        /// </summary>
        public void Text2__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "ANALISIS ITEM COMPROBANTES";
        }

        /// <summary>
        /// Today's date is shaped by Text3's own TextFormat rather than by a format string in this
        /// line. To change how the date looks, change Text3's format; editing this handler will not
        /// do it. Text41 does the same on the Unineg page.
        /// </summary>
        public void Text3__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text3.TextFormat.Format(CheckExcelValue(sender, Today));
        }

        /// <summary>
        /// Company name from the current sp_Registro_Sel row, the same field that Text49 shows on
        /// the Unineg page.
        /// </summary>
        public void Text4__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.empresa, true);
        }

        /// <summary>
        /// N0 adds group separators and drops decimals, using the current culture's separator. For
        /// example, rutemp 12345678 with digemp "9" gives "Rut: 12.345.678 - 9" under a culture
        /// that groups with dots, and "Rut: 12,345,678 - 9" under one that groups with commas.
        /// </summary>
        public void Text5__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Rut: " + ToString(sender, Format("{0:N0}",sp_Registro_Sel.rutemp), true) + " - " + ToString(sender, sp_Registro_Sel.digemp, true);
        }

        /// <summary>
        /// The " - " separators are fixed text, so empty parts still leave their dashes. For
        /// example, an empty Comuna gives "diremp -  - ciudad", with two spaces between the dashes.
        /// </summary>
        public void Text6__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.diremp, true) + " - " + ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + ToString(sender, sp_Registro_Sel.ciudad, true) + "";
        }

        public void Text7__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text8__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Teléfono:    " + ToString(sender, sp_Registro_Sel.fonemp1, true);
        }

        /// <summary>
        /// Same two-pass page numbering as Text109. The marker is stored now, and
        /// Text15_GetValue_End replaces it after rendering, via ReportWordsToEnd__EndRender.
        /// </summary>
        public void Text15__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        public string Text15_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return ToString(sender, PageNofM, true);
        }

        /// <summary>
        /// Same pair of state texts as Text111 and Text112, repeated for the Item page.
        /// </summary>
        public void Text73__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca correcta";
        }

        public void Text74__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca con error";
        }

        /// <summary>
        /// Same "Periodo" text with its trailing CR LF as Text121, so the headers match across
        /// pages.
        /// </summary>
        public void Text1__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Periodo\r\n";
        }

        public void Text9__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Mes";
        }

        public void Text10__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Tipo";
        }

        public void Text11__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "N° Comprobante";
        }

        public void Text12__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Linea";
        }

        public void Text19__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta";
        }

        /// <summary>
        /// Header for the item column. The "Marca" and "Existe" headers after it belong with the
        /// marca and itemExist fields read below.
        /// </summary>
        public void Text18__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Item";
        }

        public void Text13__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca";
        }

        public void Text14__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Existe";
        }

        /// <summary>
        /// The Item page body reads the current row of sp_conTestDatosItemComprobantes. The fields
        /// periodo through cuenta have the same names as on the Marcas page, so the shared columns
        /// are filled the same way.
        /// </summary>
        public void Text24__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosItemComprobantes.periodo, true);
        }

        public void Text25__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosItemComprobantes.mes, true);
        }

        /// <summary>
        /// Same tipo-to-word mapping as Text126, but read from sp_conTestDatosItemComprobantes. A
        /// tipo outside 1 to 3 matches none of the pairs.
        /// </summary>
        public void Text26__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, StiFunctionsProgrammingShortcut.Switch(sp_conTestDatosItemComprobantes.tipo == 1, "INGRESO", sp_conTestDatosItemComprobantes.tipo == 2, "EGRESO", sp_conTestDatosItemComprobantes.tipo == 3, "TRASPASO"), true);
        }

        public void Text27__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosItemComprobantes.numero, true);
        }

        public void Text28__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosItemComprobantes.linea, true);
        }

        public void Text29__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosItemComprobantes.cuenta, true);
        }

        public void Text30__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Prints the item field of the row. It sits next to the row's marca (Text31) and
            // itemExist (Text32).
            e.Value = ToString(sender, sp_conTestDatosItemComprobantes.item, true);
        }

        public void Text31__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosItemComprobantes.marca, true);
        }

        /// <summary>
        /// itemExist is printed as ToString renders it, with no translation into words. If the
        /// source returns a code or a flag, that raw form is what appears under "Existe".
        /// </summary>
        public void Text32__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosItemComprobantes.itemExist, true);
        }

        /// <summary>
        /// The Unineg page begins here. Its header handlers again copy the Item page's, with their
        /// own component names and title.
        /// </summary>
        public void Text37__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "ANALISIS UNIDAD DE NEGOCIO COMPROBANTES";
        }

        /// <summary>
        /// Today's date shaped by Text41's TextFormat, in the same way as Text3.
        /// </summary>
        public void Text41__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text41.TextFormat.Format(CheckExcelValue(sender, Today));
        }

        public void Text49__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.empresa, true);
        }

        /// <summary>
        /// Same Rut composition as Text5. For example, rutemp 7654321 with digemp "K" gives "Rut:
        /// 7.654.321 - K" under a dot-grouping culture.
        /// </summary>
        public void Text50__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Rut: " + ToString(sender, Format("{0:N0}",sp_Registro_Sel.rutemp), true) + " - " + ToString(sender, sp_Registro_Sel.digemp, true);
        }

        /// <summary>
        /// Same address join as Text6. Empty parts still leave their " - " separators.
        /// </summary>
        public void Text51__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.diremp, true) + " - " + ToString(sender, sp_Registro_Sel.Comuna, true) + " - " + ToString(sender, sp_Registro_Sel.ciudad, true) + "";
        }

        public void Text52__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_Registro_Sel.giremp, true);
        }

        public void Text53__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Teléfono:    " + ToString(sender, sp_Registro_Sel.fonemp1, true);
        }

        /// <summary>
        /// Page numbering for the Unineg page. The marker is stored here, and Text54_GetValue_End
        /// fills it in after rendering.
        /// </summary>
        public void Text54__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        public string Text54_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return ToString(sender, PageNofM, true);
        }

        /// <summary>
        /// State texts for the Unineg page, identical to those on the other two pages.
        /// </summary>
        public void Text77__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca correcta";
        }

        public void Text78__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca con error";
        }

        /// <summary>
        /// Third copy of "Periodo" with its trailing CR LF. Keep it in step with Text121 and Text1.
        /// </summary>
        public void Text55__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Periodo\r\n";
        }

        public void Text56__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Mes";
        }

        public void Text57__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Tipo";
        }

        public void Text58__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "N° Comprobante";
        }

        public void Text59__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Linea";
        }

        public void Text60__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta";
        }

        /// <summary>
        /// Header for the business-unit column. The following "Marca" and "Existe" headers belong
        /// with the marca and uninegExist fields.
        /// </summary>
        public void Text61__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "U. Negocio";
        }

        public void Text62__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Marca";
        }

        public void Text63__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Existe";
        }

        /// <summary>
        /// The Unineg page body reads the current row of sp_conTestDatosUninegPlanCuentas. Periodo
        /// through cuenta carry the same names as on the other two sources.
        /// </summary>
        public void Text64__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosUninegPlanCuentas.periodo, true);
        }

        public void Text65__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosUninegPlanCuentas.mes, true);
        }

        /// <summary>
        /// Third copy of the tipo mapping: 1 gives "INGRESO", 2 gives "EGRESO" and 3 gives
        /// "TRASPASO". It must stay aligned with Text126 and Text26 so the same comprobante type
        /// reads the same on every page.
        /// </summary>
        public void Text66__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, StiFunctionsProgrammingShortcut.Switch(sp_conTestDatosUninegPlanCuentas.tipo == 1, "INGRESO", sp_conTestDatosUninegPlanCuentas.tipo == 2, "EGRESO", sp_conTestDatosUninegPlanCuentas.tipo == 3, "TRASPASO"), true);
        }

        public void Text67__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosUninegPlanCuentas.numero, true);
        }

        public void Text68__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosUninegPlanCuentas.linea, true);
        }

        public void Text69__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosUninegPlanCuentas.cuenta, true);
        }

        /// <summary>
        /// Prints uni_negocio from the row. Its marca (Text71) and uninegExist (Text72) follow in
        /// the same row.
        /// </summary>
        public void Text70__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosUninegPlanCuentas.uni_negocio, true);
        }

        public void Text71__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosUninegPlanCuentas.marca, true);
        }

        /// <summary>
        /// uninegExist is printed raw, as ToString renders it, with no mapping to words, in the
        /// same way as itemExist on the Item page.
        /// </summary>
        public void Text72__GetValue(System.Object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, sp_conTestDatosUninegPlanCuentas.uninegExist, true);
        }

        /// <summary>
        /// At the end of the rendering the page texts "Página N de M" kept with StoreToPrinted get their value.
        /// </summary>
        public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text88)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text88_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text42)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text42_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text154)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text154_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text109)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text109_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text15)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text15_GetValue_End));
            ((Stimulsoft.Report.Components.StiSimpleText)(this.Text54)).SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text54_GetValue_End));
        }
    }
}
