/*
 * Defines an annual budget report as a Stimulsoft report class. The public value fields are
 * parameters that the caller can set before rendering. The component fields refer to the pages,
 * bands, texts, totals and primitives that InitializeComponent builds. During rendering, each
 * GetValue handler returns the text for one component, built from fixed labels, parameters, the
 * clock, or the current row of sp_Registro_Sel or preCargaValores. Two group header handlers
 * return the grouping keys, and the page number text is filled in at a later stage through
 * Text43_GetValue_End.
 */
#region Using directives

using System;
using System.Drawing.Printing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report.Print;

#endregion

namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {

        /// <summary>
        /// The public value fields from here to nomitems are plain parameters that code outside the
        /// class can assign before the report renders. Of these, the handlers below read only
        /// Grupo, GrupoF, nombgrupoini, nombgrupofin and nomunineg, and they read them when the
        /// matching text is produced.
        /// </summary>
        public int periodo;

        public long mes;

        /// <summary>
        /// Grupo and GrupoF are printed by Text24 as the starting and ending group numbers, each
        /// followed by a dash and the name held in nombgrupoini or nombgrupofin.
        /// </summary>
        public int Grupo, GrupoF;

        public DateTime FECINI, FECFIN;

        public int Sucursales;

        public int UniNegIni, UnidadFin;

        public string RutEmpresa;

        public int Coddoc;

        public int Itemini;

        /// <summary>
        /// This name is paired with Grupo in the Text24 filter line, so it should be set together
        /// with Grupo to keep the number and name in step.
        /// </summary>
        public string nombgrupoini;

        public string nombgrupofin;

        /// <summary>
        /// Text30 appends this value after the fixed label "UNIDAD DE NEGOCIO: " in the page
        /// header.
        /// </summary>
        public string nomunineg;

        public string nomitems;

        /// <summary>
        /// Principal and all the component fields after it start unset and are assigned by
        /// InitializeComponent. The GetValue handlers dereference several of them, such as Text31,
        /// Text36 and Text42, through their TextFormat.
        /// </summary>
        public StiPage Principal;

        /// <summary>
        /// The Text fields declared after this band hold the report title, company name, company
        /// number and digit, the Página/Fecha/Hora labels with their colon separators, the date,
        /// the time, the page number, and the group and business unit filter lines, according to
        /// what their handlers return.
        /// </summary>
        public StiPageHeaderBand PageHeaderBand1;

        public StiText Text5;

        public StiText Text1;

        public StiText Text31;

        public StiText Text35;

        public StiText Text37;

        public StiText Text38;

        public StiText Text36;

        public StiText Text39;

        public StiText Text40;

        public StiText Text41;

        public StiText Text42;

        public StiText Text43;

        public StiText Text28;

        public StiText Text24;

        public StiText Text30;

        public StiPageFooterBand PageFooterBand1;

        /// <summary>
        /// Text11 through Text14 hold the column captions. Their handlers return fixed month names
        /// plus a TOTAL caption, and several of them are abbreviated or end in a line break, which
        /// affects how they wrap.
        /// </summary>
        public StiHeaderBand HeaderBand1;

        public StiText Text11;

        public StiText Text3;

        public StiText Text4;

        public StiText Text7;

        public StiText Text8;

        public StiText Text12;

        public StiText Text13;

        public StiText Text15;

        public StiText Text16;

        public StiText Text17;

        public StiText Text18;

        public StiText Text19;

        public StiText Text20;

        public StiText Text14;

        /// <summary>
        /// The key for this band is preCargaValores.unineg, supplied by GroupHeaderBand2__GetValue.
        /// Text21 shows the matching name field for the current group.
        /// </summary>
        public StiGroupHeaderBand GroupHeaderBand2;

        public StiText Text21;

        /// <summary>
        /// The key for this band is preCargaValores.item, supplied by GroupHeaderBand1__GetValue.
        /// </summary>
        public StiGroupHeaderBand GroupHeaderBand1;

        public StiText Text22;

        /// <summary>
        /// This data band iterates the preCargaValores source. The DatapreCargaValores_* text
        /// fields that follow carry month prefixes with a pres or real suffix, and the names are
        /// kept exactly as they stand.
        /// </summary>
        public StiDataBand DatapreCargaValores;

        public StiText Text92;

        public StiText Text93;

        public StiText Text94;

        public StiText Text95;

        public StiText Text99;

        public StiText Text100;

        public StiText Text101;

        public StiText Text102;

        public StiText Text103;

        public StiText Text104;

        public StiText Text105;

        public StiText Text71;

        public StiText Text97;

        public StiText Text90;

        public StiText Text89;

        public StiText Text88;

        public StiText Text87;

        public StiText Text86;

        public StiText Text85;

        public StiText Text84;

        public StiText Text83;

        public StiText Text34;

        public StiText Text32;

        public StiText Text98;

        public StiText Text10;

        public StiText DatapreCargaValores_enepres;

        public StiText DatapreCargaValores_febpres;

        public StiText DatapreCargaValores_marpres;

        public StiText DatapreCargaValores_abrpres;

        public StiText DatapreCargaValores_maypres;

        public StiText DatapreCargaValores_junpres;

        public StiText DatapreCargaValores_julpres;

        public StiText DatapreCargaValores_agopres;

        public StiText DatapreCargaValores_seppres;

        public StiText DatapreCargaValores_octpres;

        public StiText DatapreCargaValores_novpres;

        public StiText Text2;

        public StiText DatapreCargaValores_enereal;

        public StiText DatapreCargaValores_febreal;

        public StiText DatapreCargaValores_marreal;

        public StiText DatapreCargaValores_abrreal;

        public StiText DatapreCargaValores_mayreal;

        public StiText DatapreCargaValores_junreal;

        public StiText DatapreCargaValores_julreal;

        public StiText DatapreCargaValores_agoreal;

        public StiText DatapreCargaValores_sepreal;

        public StiText DatapreCargaValores_octreal;

        public StiText DatapreCargaValores_novreal;

        public StiText DatapreCargaValores_dicreal;

        public StiText Text6;

        public StiText Text9;

        public StiText Text23;

        public StiText Text25;

        public StiText Text27;

        public StiText Text29;

        public StiText Text33;

        public StiText Text70;

        public StiText Text72;

        public StiText Text73;

        public StiText Text74;

        public StiText Text75;

        public StiText Text76;

        public StiText Text77;

        public StiText Text78;

        public StiText Text79;

        public StiText Text80;

        public StiText Text81;

        public StiText Text82;

        public StiText Text96;

        /// <summary>
        /// Each StartPointPrimitive/EndPointPrimitive pair marks the two corners of a Stimulsoft
        /// cross-band primitive. These corner points let a rectangle stretch across several bands
        /// as they grow.
        /// </summary>
        public StiStartPointPrimitive StartPointPrimitive1;

        public StiEndPointPrimitive EndPointPrimitive1;

        public StiStartPointPrimitive StartPointPrimitive2;

        public StiEndPointPrimitive EndPointPrimitive2;

        public StiStartPointPrimitive StartPointPrimitive3;

        public StiEndPointPrimitive EndPointPrimitive3;

        public StiStartPointPrimitive StartPointPrimitive4;

        public StiEndPointPrimitive EndPointPrimitive4;

        public StiStartPointPrimitive StartPointPrimitive5;

        public StiEndPointPrimitive EndPointPrimitive5;

        public StiStartPointPrimitive StartPointPrimitive6;

        public StiEndPointPrimitive EndPointPrimitive6;

        public StiStartPointPrimitive StartPointPrimitive7;

        public StiEndPointPrimitive EndPointPrimitive7;

        public StiStartPointPrimitive StartPointPrimitive8;

        public StiEndPointPrimitive EndPointPrimitive8;

        /// <summary>
        /// This footer band holds the totals. Each StiSumDecimalFunctionService field accumulates a
        /// decimal sum for the text component whose name comes before its underscore.
        /// </summary>
        public StiGroupFooterBand GroupFooterBand1;

        public StiText Text26;

        /// <summary>
        /// Text26 through Text66 each have exactly one sum service, so each of them totals a single
        /// expression.
        /// </summary>
        public StiSumDecimalFunctionService Text26_Sum;

        public StiText Text44;

        public StiSumDecimalFunctionService Text44_Sum;

        public StiText Text45;

        public StiSumDecimalFunctionService Text45_Sum;

        public StiText Text46;

        public StiSumDecimalFunctionService Text46_Sum;

        public StiText Text47;

        public StiSumDecimalFunctionService Text47_Sum;

        public StiText Text48;

        public StiSumDecimalFunctionService Text48_Sum;

        public StiText Text49;

        public StiSumDecimalFunctionService Text49_Sum;

        public StiText Text50;

        public StiSumDecimalFunctionService Text50_Sum;

        public StiText Text51;

        public StiSumDecimalFunctionService Text51_Sum;

        public StiText Text52;

        public StiSumDecimalFunctionService Text52_Sum;

        public StiText Text53;

        public StiSumDecimalFunctionService Text53_Sum;

        public StiText Text54;

        public StiSumDecimalFunctionService Text54_Sum;

        public StiText Text55;

        public StiSumDecimalFunctionService Text55_Sum;

        public StiText Text56;

        public StiSumDecimalFunctionService Text56_Sum;

        public StiText Text57;

        public StiSumDecimalFunctionService Text57_Sum;

        public StiText Text58;

        public StiSumDecimalFunctionService Text58_Sum;

        public StiText Text59;

        public StiSumDecimalFunctionService Text59_Sum;

        public StiText Text60;

        public StiSumDecimalFunctionService Text60_Sum;

        public StiText Text61;

        public StiSumDecimalFunctionService Text61_Sum;

        public StiText Text62;

        public StiSumDecimalFunctionService Text62_Sum;

        public StiText Text63;

        public StiSumDecimalFunctionService Text63_Sum;

        public StiText Text64;

        public StiSumDecimalFunctionService Text64_Sum;

        public StiText Text65;

        public StiSumDecimalFunctionService Text65_Sum;

        public StiText Text66;

        public StiSumDecimalFunctionService Text66_Sum;

        public StiText Text67;

        public StiText Text69;

        /// <summary>
        /// Text69 has twelve sum services, numbered 1 to 12, so its text can combine twelve
        /// separate running totals.
        /// </summary>
        public StiSumDecimalFunctionService Text69_Sum1;

        public StiSumDecimalFunctionService Text69_Sum2;

        public StiSumDecimalFunctionService Text69_Sum3;

        public StiSumDecimalFunctionService Text69_Sum4;

        public StiSumDecimalFunctionService Text69_Sum5;

        public StiSumDecimalFunctionService Text69_Sum6;

        public StiSumDecimalFunctionService Text69_Sum7;

        public StiSumDecimalFunctionService Text69_Sum8;

        public StiSumDecimalFunctionService Text69_Sum9;

        public StiSumDecimalFunctionService Text69_Sum10;

        public StiSumDecimalFunctionService Text69_Sum11;

        public StiSumDecimalFunctionService Text69_Sum12;

        public StiText Text68;

        /// <summary>
        /// Text68 likewise has twelve sum services, numbered 1 to 12.
        /// </summary>
        public StiSumDecimalFunctionService Text68_Sum1;

        public StiSumDecimalFunctionService Text68_Sum2;

        public StiSumDecimalFunctionService Text68_Sum3;

        public StiSumDecimalFunctionService Text68_Sum4;

        public StiSumDecimalFunctionService Text68_Sum5;

        public StiSumDecimalFunctionService Text68_Sum6;

        public StiSumDecimalFunctionService Text68_Sum7;

        public StiSumDecimalFunctionService Text68_Sum8;

        public StiSumDecimalFunctionService Text68_Sum9;

        public StiSumDecimalFunctionService Text68_Sum10;

        public StiSumDecimalFunctionService Text68_Sum11;

        public StiSumDecimalFunctionService Text68_Sum12;

        public StiText Text107;

        public StiText Text108;

        public StiText Text124;

        public StiText Text125;

        /// <summary>
        /// Text125 through Text136 each have exactly two sum services, _Sum1 and _Sum2.
        /// </summary>
        public StiSumDecimalFunctionService Text125_Sum1;

        public StiSumDecimalFunctionService Text125_Sum2;

        public StiText Text126;

        public StiSumDecimalFunctionService Text126_Sum1;

        public StiSumDecimalFunctionService Text126_Sum2;

        public StiText Text127;

        public StiSumDecimalFunctionService Text127_Sum1;

        public StiSumDecimalFunctionService Text127_Sum2;

        public StiText Text128;

        public StiSumDecimalFunctionService Text128_Sum1;

        public StiSumDecimalFunctionService Text128_Sum2;

        public StiText Text129;

        public StiSumDecimalFunctionService Text129_Sum1;

        public StiSumDecimalFunctionService Text129_Sum2;

        public StiText Text130;

        public StiSumDecimalFunctionService Text130_Sum1;

        public StiSumDecimalFunctionService Text130_Sum2;

        public StiText Text131;

        public StiSumDecimalFunctionService Text131_Sum1;

        public StiSumDecimalFunctionService Text131_Sum2;

        public StiText Text132;

        public StiSumDecimalFunctionService Text132_Sum1;

        public StiSumDecimalFunctionService Text132_Sum2;

        public StiText Text133;

        public StiSumDecimalFunctionService Text133_Sum1;

        public StiSumDecimalFunctionService Text133_Sum2;

        public StiText Text134;

        public StiSumDecimalFunctionService Text134_Sum1;

        public StiSumDecimalFunctionService Text134_Sum2;

        public StiText Text135;

        public StiSumDecimalFunctionService Text135_Sum1;

        public StiSumDecimalFunctionService Text135_Sum2;

        public StiText Text136;

        public StiSumDecimalFunctionService Text136_Sum1;

        public StiSumDecimalFunctionService Text136_Sum2;

        public StiText Text137;

        /// <summary>
        /// Text137 has twenty-four sum services, numbered 1 to 24, which is the largest set in the
        /// report.
        /// </summary>
        public StiSumDecimalFunctionService Text137_Sum1;

        public StiSumDecimalFunctionService Text137_Sum2;

        public StiSumDecimalFunctionService Text137_Sum3;

        public StiSumDecimalFunctionService Text137_Sum4;

        public StiSumDecimalFunctionService Text137_Sum5;

        public StiSumDecimalFunctionService Text137_Sum6;

        public StiSumDecimalFunctionService Text137_Sum7;

        public StiSumDecimalFunctionService Text137_Sum8;

        public StiSumDecimalFunctionService Text137_Sum9;

        public StiSumDecimalFunctionService Text137_Sum10;

        public StiSumDecimalFunctionService Text137_Sum11;

        public StiSumDecimalFunctionService Text137_Sum12;

        public StiSumDecimalFunctionService Text137_Sum13;

        public StiSumDecimalFunctionService Text137_Sum14;

        public StiSumDecimalFunctionService Text137_Sum15;

        public StiSumDecimalFunctionService Text137_Sum16;

        public StiSumDecimalFunctionService Text137_Sum17;

        public StiSumDecimalFunctionService Text137_Sum18;

        public StiSumDecimalFunctionService Text137_Sum19;

        public StiSumDecimalFunctionService Text137_Sum20;

        public StiSumDecimalFunctionService Text137_Sum21;

        public StiSumDecimalFunctionService Text137_Sum22;

        public StiSumDecimalFunctionService Text137_Sum23;

        public StiSumDecimalFunctionService Text137_Sum24;

        /// <summary>
        /// These are the start/end point pairs numbered 9 to 16. Pair 10 is declared last, but only
        /// the names link each start point to its end point, not the order of declaration.
        /// </summary>
        public StiStartPointPrimitive StartPointPrimitive9;

        public StiEndPointPrimitive EndPointPrimitive9;

        public StiStartPointPrimitive StartPointPrimitive11;

        public StiEndPointPrimitive EndPointPrimitive11;

        public StiStartPointPrimitive StartPointPrimitive12;

        public StiEndPointPrimitive EndPointPrimitive12;

        public StiStartPointPrimitive StartPointPrimitive13;

        public StiEndPointPrimitive EndPointPrimitive13;

        public StiStartPointPrimitive StartPointPrimitive14;

        public StiEndPointPrimitive EndPointPrimitive14;

        public StiStartPointPrimitive StartPointPrimitive15;

        public StiEndPointPrimitive EndPointPrimitive15;

        public StiStartPointPrimitive StartPointPrimitive16;

        public StiEndPointPrimitive EndPointPrimitive16;

        public StiStartPointPrimitive StartPointPrimitive10;

        public StiEndPointPrimitive EndPointPrimitive10;

        /// <summary>
        /// There are sixteen rectangle primitives, matching the sixteen start/end point pairs
        /// declared above.
        /// </summary>
        public StiRectanglePrimitive RectanglePrimitive1;

        public StiRectanglePrimitive RectanglePrimitive8;

        public StiRectanglePrimitive RectanglePrimitive7;

        public StiRectanglePrimitive RectanglePrimitive6;

        public StiRectanglePrimitive RectanglePrimitive5;

        public StiRectanglePrimitive RectanglePrimitive4;

        public StiRectanglePrimitive RectanglePrimitive3;

        public StiRectanglePrimitive RectanglePrimitive2;

        public StiRectanglePrimitive RectanglePrimitive9;

        public StiRectanglePrimitive RectanglePrimitive11;

        public StiRectanglePrimitive RectanglePrimitive12;

        public StiRectanglePrimitive RectanglePrimitive13;

        public StiRectanglePrimitive RectanglePrimitive14;

        public StiRectanglePrimitive RectanglePrimitive15;

        public StiRectanglePrimitive RectanglePrimitive16;

        public StiRectanglePrimitive RectanglePrimitive10;

        public StiWatermark Principal_Watermark;

        public StiPrinterSettings Report_PrinterSettings;

        /// <summary>
        /// Each data source field is an instance of a nested Report type. The handlers read the
        /// current row through these fields: sp_Registro_Sel for the company header and
        /// preCargaValores for the grouped rows.
        /// </summary>
        public Report.sp_Registro_SelDataSource sp_Registro_Sel;

        public Report.DatosUnidadIniDataSource DatosUnidadIni;

        public Report.DatosUnidadFinDataSource DatosUnidadFin;

        public Report.UnidadesNegocioDataSource UnidadesNegocio;

        public Report.priSucursalesDataSource priSucursales;

        public Report.preCargaValoresDataSource preCargaValores;

        public Report.DatosSucursalDataSource DatosSucursal;

        public Report.ItemsDataSource Items;

        public Report.GruposDataSource Grupos;

        public Report.MesesDataSource Meses;

        public Report.GrupoiNFODataSource GrupoiNFO;

        /// <summary>
        /// The constructor builds all components and data sources. Every handler that touches a
        /// component or data source field depends on this call having run first, otherwise those
        /// fields are null when rendering starts.
        /// </summary>
        public Report()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Returns the fixed report title. The trailing "\r\n" adds an empty line inside the title
        /// text.
        /// </summary>
        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Presupuesto Anual \r\n";
        }

        /// <summary>
        /// Reads nombre_fantasia from the current sp_Registro_Sel row and converts it with the
        /// report's ToString helper.
        /// </summary>
        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, this.sp_Registro_Sel.nombre_fantasia, true);
        }

        /// <summary>
        /// Passes rutemp through CheckExcelValue first and then through Text31's own TextFormat. As
        /// a result, the display format set on the component decides how the value is printed.
        /// </summary>
        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text31.TextFormat.Format(this.CheckExcelValue(sender, this.sp_Registro_Sel.rutemp));
        }

        /// <summary>
        /// This handler and the two after it return fixed captions for the page, date and time rows
        /// in the header.
        /// </summary>
        public void Text35__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Página";
        }

        public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha";
        }

        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Hora";
        }

        /// <summary>
        /// Formats the report's Time value with Text36's TextFormat, so the time printed is the
        /// time at which this text is evaluated.
        /// </summary>
        public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text36.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }

        /// <summary>
        /// Text39, Text40 and Text41 each return a single colon, used as a separator after the
        /// caption texts.
        /// </summary>
        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }

        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }

        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ":";
        }

        /// <summary>
        /// Formats the report's Today value with Text42's TextFormat, so the printed date style
        /// comes from the component's format setting.
        /// </summary>
        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.Text42.TextFormat.Format(this.CheckExcelValue(sender, this.Today));
        }

        /// <summary>
        /// The final page number is unknown while this page renders, so a "#%#{PageNumber}"
        /// placeholder is returned instead. Setting StoreToPrinted tells Stimulsoft to keep the
        /// component and compute its real text later.
        /// </summary>
        public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{PageNumber}";
            e.StoreToPrinted = true;
        }

        /// <summary>
        /// Called in the later pass for Text43. It converts PageNumber to text, so the first page
        /// prints "1".
        /// </summary>
        public string Text43_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return ToString(sender, PageNumber, true);
        }

        /// <summary>
        /// Prefixes digemp from the current sp_Registro_Sel row with "- ". For example, a digemp of
        /// 5 yields "- 5".
        /// </summary>
        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "- " + ToString(sender, this.sp_Registro_Sel.digemp, true);
        }

        /// <summary>
        /// Builds the group filter line from the literals, converted to upper case, and the four
        /// parameters. For example, Grupo 3, nombgrupoini "A", GrupoF 7 and nombgrupofin "B" give "
        /// GRUPO INICIAL.: 3 - A   GRUPO FINAL.: 7 - B" followed by a line break.
        /// </summary>
        public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = " " + "Grupo Inicial.:".ToUpper() + " " + ToString(sender, this.Grupo, true) + " - " + ToString(sender, this.nombgrupoini, true) + "   " + "Grupo Final.:".ToUpper() + " " + ToString(sender, this.GrupoF, true) + " - " + ToString(sender, this.nombgrupofin, true) + "\r\n";
        }

        /// <summary>
        /// Prints the nomunineg parameter after the label. The value comes from the field set by
        /// the caller, not from the current data row.
        /// </summary>
        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "UNIDAD DE NEGOCIO: " + ToString(sender, this.nomunineg, true);
        }

        /// <summary>
        /// From here down to Text14, each handler returns one column caption. NOVIEM., SEPT. and
        /// DICIEM. are shortened forms, and NOVIEM. and TOTAL end in "\r\n".
        /// </summary>
        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "NOVIEM.\r\n";
        }

        /// <summary>
        /// Returns the fixed caption JULIO.
        /// </summary>
        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "JULIO";
        }

        /// <summary>
        /// Returns the fixed caption OCTUBRE.
        /// </summary>
        public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "OCTUBRE";
        }

        /// <summary>
        /// Returns the shortened caption SEPT.
        /// </summary>
        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "SEPT.";
        }

        /// <summary>
        /// Returns the fixed caption AGOSTO.
        /// </summary>
        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "AGOSTO";
        }

        /// <summary>
        /// Returns the fixed caption JUNIO.
        /// </summary>
        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "JUNIO";
        }

        /// <summary>
        /// Returns the fixed caption MAYO.
        /// </summary>
        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "MAYO";
        }

        /// <summary>
        /// Returns the fixed caption ENERO.
        /// </summary>
        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "ENERO";
        }

        /// <summary>
        /// Returns the fixed caption ABRIL.
        /// </summary>
        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "ABRIL";
        }

        /// <summary>
        /// Returns the fixed caption MARZO.
        /// </summary>
        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "MARZO";
        }

        /// <summary>
        /// Returns the fixed caption FEBRERO.
        /// </summary>
        public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "FEBRERO";
        }

        /// <summary>
        /// Returns the shortened caption DICIEM., with no trailing line break, unlike NOVIEM.
        /// </summary>
        public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "DICIEM.";
        }

        /// <summary>
        /// Returns the TOTAL caption, whose trailing line break pushes the text up within its cell.
        /// </summary>
        public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "TOTAL\r\n";
        }

        /// <summary>
        /// Supplies the outer grouping key. The band compares this value from row to row, and a run
        /// of consecutive rows with the same unineg forms one group.
        /// </summary>
        public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.preCargaValores.unineg;
        }

        /// <summary>
        /// Uses the current preCargaValores row, so the printed name belongs to the first row of
        /// the group whose header is being drawn.
        /// </summary>
        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "U.Negocios: " + ToString(sender, this.preCargaValores.nom_unineg, true);
        }

        /// <summary>
        /// Supplies the inner grouping key. Rows that share a unineg group are split again into
        /// runs with the same item value.
        /// </summary>
        public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = this.preCargaValores.item;
        }
    }
}
