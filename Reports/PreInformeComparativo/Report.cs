/*
 * Fills the text cells of a Stimulsoft report that compares budgeted amounts with actual amounts,
 * both monthly and accumulated, for rows of the preCargaValores data source grouped by their
 * unineg and item values. Each Text*__GetValue handler returns one cell's content: a fixed
 * caption, a report variable, or a field of the current preCargaValores row formatted through that
 * cell's TextFormat. The *_Conditions handlers restyle a cell and switch it on or off from the
 * same row. Each percentage cell, which divides by a budget, is paired with a cell showing "0";
 * the "0" cell is disabled when the budget is nonzero, and the percentage cell is disabled when it
 * is zero. The page number and the footer budget total are first written as "#%#" placeholders and
 * then completed by their *_GetValue_End methods.
 */
namespace Reports
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Drawing.Printing;
    using System.Windows.Forms;
    using System.Data;
    using Stimulsoft.Controls;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Styles;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Components.TextFormats;
    using Stimulsoft.Report.Print;
    

    public partial class Report :
        Stimulsoft.Report.StiReport
    {
        
        #region Fields
        #region Report Variables
        /// <summary>
        /// Report variables read by the handlers below. periodo and mes build the title in Text14;
        /// GrupoI, GrupoF and the two nombgrupo strings build the group-range line in Text23;
        /// nomunineg feeds Text7. A mes outside 1 to 12 prints no month name.
        /// </summary>
        public int periodo;
        public int GrupoI;
        public DateTime FECINI;
        public DateTime FECFIN;
        public int Sucursales;
        public int UniNegIni;
        public int UnidadFin;
        public string RutEmpresa;
        public int Coddoc;
        public int Itemini;
        public long mes;
        public int GrupoF;
        public string nombgrupoini;
        public string nombgrupofin;
        public string nomunineg;
        #endregion

        /// <summary>
        /// Layout components. Each StiText that has a handler below gets its content from the
        /// method named after it, and the handlers use these fields to reach the cell's TextFormat.
        /// </summary>
        public StiPage Principal;
        public StiPageHeaderBand PageHeaderBand1;
        public StiText Text5;
        public StiText Text10;
        public StiText Text11;
        public StiText Text12;
        public StiText Text13;
        public StiText Text39;
        public StiText Text40;
        public StiText Text41;
        public StiText Text42;
        public StiText Text43;
        public StiText Text4;
        public StiText Text14;
        public StiText Text1;
        public StiText Text28;
        public StiText Text7;
        public StiText Text23;
        public StiHorizontalLinePrimitive HorizontalLinePrimitive1;
        public StiPageFooterBand PageFooterBand1;
        public StiHeaderBand HeaderBand1;
        public StiText Text30;
        public StiText Text31;
        public StiText Text48;
        public StiText Text32;
        public StiText Text34;
        public StiText Text35;
        public StiText Text37;
        public StiText Text33;
        public StiText Text38;
        public StiText Text2;
        public StiText Text3;
        public StiText Text22;
        public StiGroupHeaderBand GroupHeaderBand2;
        public StiText Text24;
        public StiGroupHeaderBand GroupHeaderBand1;
        public StiText Text21;
        public StiDataBand DatapreCargaValores2;
        public StiText Text27;
        public StiText Text26;
        public StiText DatapreCargaValores_grupo;
        public StiText DatapreCargaValores_nomgrupo;
        public StiText DatapreCargaValores_presupuesto;
        public StiText DatapreCargaValores_real;
        public StiText DatapreCargaValores_presupuestoacumulado;
        public StiText DatapreCargaValores_realacumulado;
        public StiText Text16;
        public StiText Text18;
        public StiText Text20;
        public StiText Text25;
        public StiStartPointPrimitive StartPointPrimitive1;
        public StiEndPointPrimitive EndPointPrimitive2;
        public StiStartPointPrimitive StartPointPrimitive3;
        public StiEndPointPrimitive EndPointPrimitive3;
        public StiEndPointPrimitive EndPointPrimitive4;
        public StiStartPointPrimitive StartPointPrimitive4;
        public StiStartPointPrimitive StartPointPrimitive5;
        public StiEndPointPrimitive EndPointPrimitive5;
        public StiStartPointPrimitive StartPointPrimitive2;
        public StiEndPointPrimitive EndPointPrimitive1;
        public StiStartPointPrimitive StartPointPrimitive8;
        public StiEndPointPrimitive EndPointPrimitive8;
        public StiGroupFooterBand GroupFooterBand1;
        public StiText Text6;
        public StiText Text8;
        /// <summary>
        /// Aggregate services for footer totals. Text8_Sum supplies the total that
        /// Text8_GetValue_End formats.
        /// </summary>
        public StiSumDecimalFunctionService Text8_Sum;
        public StiText Text9;
        public StiSumDecimalFunctionService Text9_Sum1;
        public StiSumDecimalFunctionService Text9_Sum2;
        public StiSumDecimalFunctionService Text9_Sum3;
        public StiSumDecimalFunctionService Text9_Sum4;
        public StiSumDecimalFunctionService Text9_Sum5;
        public StiSumDecimalFunctionService Text9_Sum6;
        public StiSumDecimalFunctionService Text9_Sum7;
        public StiSumDecimalFunctionService Text9_Sum8;
        public StiSumDecimalFunctionService Text9_Sum9;
        public StiSumDecimalFunctionService Text9_Sum10;
        public StiSumDecimalFunctionService Text9_Sum11;
        public StiSumDecimalFunctionService Text9_Sum12;
        public StiSumDecimalFunctionService Text9_Sum13;
        public StiText Text15;
        public StiSumDecimalFunctionService Text15_Sum;
        public StiText Text19;
        public StiText Text17;
        public StiSumDecimalFunctionService Text17_Sum1;
        public StiSumDecimalFunctionService Text17_Sum2;
        public StiSumDecimalFunctionService Text17_Sum3;
        public StiSumDecimalFunctionService Text17_Sum4;
        public StiSumDecimalFunctionService Text17_Sum5;
        public StiSumDecimalFunctionService Text17_Sum6;
        public StiSumDecimalFunctionService Text17_Sum7;
        public StiSumDecimalFunctionService Text17_Sum8;
        public StiSumDecimalFunctionService Text17_Sum9;
        public StiSumDecimalFunctionService Text17_Sum10;
        public StiSumDecimalFunctionService Text17_Sum11;
        public StiSumDecimalFunctionService Text17_Sum12;
        public StiSumDecimalFunctionService Text17_Sum13;
        public StiText Text29;
        public StiSumDecimalFunctionService Text29_Sum1;
        public StiSumDecimalFunctionService Text29_Sum2;
        public StiSumDecimalFunctionService Text19_Sum1;
        public StiSumDecimalFunctionService Text19_Sum2;
        public StiStartPointPrimitive StartPointPrimitive6;
        public StiEndPointPrimitive EndPointPrimitive6;
        public StiStartPointPrimitive StartPointPrimitive7;
        public StiEndPointPrimitive EndPointPrimitive7;
        public StiStartPointPrimitive StartPointPrimitive9;
        public StiEndPointPrimitive EndPointPrimitive9;
        public StiStartPointPrimitive StartPointPrimitive11;
        public StiEndPointPrimitive EndPointPrimitive11;
        public StiStartPointPrimitive StartPointPrimitive13;
        public StiEndPointPrimitive EndPointPrimitive13;
        public StiStartPointPrimitive StartPointPrimitive15;
        public StiEndPointPrimitive EndPointPrimitive15;
        public StiStartPointPrimitive StartPointPrimitive17;
        public StiEndPointPrimitive EndPointPrimitive17;
        public StiRectanglePrimitive RectanglePrimitive1;
        public StiRectanglePrimitive RectanglePrimitive2;
        public StiRectanglePrimitive RectanglePrimitive3;
        public StiRectanglePrimitive RectanglePrimitive4;
        public StiRectanglePrimitive RectanglePrimitive5;
        public StiRectanglePrimitive RectanglePrimitive6;
        public StiRectanglePrimitive RectanglePrimitive7;
        public StiRectanglePrimitive RectanglePrimitive9;
        public StiRectanglePrimitive RectanglePrimitive11;
        public StiRectanglePrimitive RectanglePrimitive13;
        public StiRectanglePrimitive RectanglePrimitive15;
        public StiRectanglePrimitive RectanglePrimitive17;
        public StiRectanglePrimitive RectanglePrimitive8;
        public StiWatermark Principal_Watermark;
        public StiPrinterSettings Report_PrinterSettings;

        /// <summary>
        /// Typed data sources. The detail, group and footer handlers read the current
        /// preCargaValores row, and the page header reads sp_Registro_Sel.
        /// </summary>
        public sp_Registro_SelDataSource sp_Registro_Sel;
        public DatosUnidadIniDataSource DatosUnidadIni;
        public DatosUnidadFinDataSource DatosUnidadFin;
        public UnidadesNegocioDataSource UnidadesNegocio;
        public priSucursalesDataSource priSucursales;
        public preCargaValoresDataSource preCargaValores;
        public DatosSucursalDataSource DatosSucursal;
        public ItemsDataSource Items;
        public GruposDataSource Grupos;
        public MesesDataSource Meses;
        public GrupoiNFODataSource GrupoiNFO;
        #endregion

        #region Methods
        /// <summary>
        /// The handlers dereference component fields such as Text13.TextFormat and Text8_Sum, so
        /// those fields must be populated by InitializeComponent before rendering calls any
        /// handler.
        /// </summary>
        public Report()
        {
            //
            // Required for Windows Form Designer support
            //
            this.InitializeComponent();
        }

        public void Text5__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "INFORME COMPARATIVO";
        }

        public void Text10__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Página";
        }

        public void Text11__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Fecha";
        }

        public void Text12__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Hora";
        }

        public void Text13__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Time is the report's built-in time value. It is formatted by the cell's own
            // TextFormat, so the displayed pattern is set on the component and not here.
            e.Value = Text13.TextFormat.Format(CheckExcelValue(sender, (Time)));
        }

        public void Text39__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = ":";
        }

        public void Text40__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = ":";
        }

        public void Text41__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = ":";
        }

        public void Text42__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Same pattern as Text13, using the report's Today value.
            e.Value = Text42.TextFormat.Format(CheckExcelValue(sender, (Today)));
        }

        public void Text43__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = @"#%#{PageNumber}";
            // The value is a "#%#" placeholder rather than a number. With StoreToPrinted set, the
            // final text comes later from Text43_GetValue_End.
            e.StoreToPrinted = true;
        }
        public string Text43_GetValue_End(StiComponent sender)
        {
            // Converts PageNumber to text for the stored placeholder; for example, on the third
            // page this returns "3".
            return ToString(((StiText)sender), PageNumber, true);
        }

        public void Text4__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Heading text taken from sp_Registro_Sel.nombre_fantasia.
            e.Value = ToString(sender, (sp_Registro_Sel.nombre_fantasia), true);
        }

        public void Text14__GetValue(object sender, StiGetValueEventArgs e)
        {
            // The chained conditional picks the month name from mes: 3 gives "MARZO" and 12 gives
            // "DICIEMBRE". A value of 0 or 13 leaves the name empty, but the "Mes:" label is still
            // printed.
            e.Value = "PRESUPUESTO " + "Año: " + ToString(sender, (periodo), true) + "      Mes: " + ToString(sender, (((mes == 1) ? "ENERO" : (mes == 2) ? "FEBRERO" : (mes == 3) ? "MARZO" : (mes == 4) ? "ABRIL" : (mes == 5) ? "MAYO" : (mes == 6) ? "JUNIO" : (mes == 7) ? "JULIO" : (mes == 8) ? "AGOSTO" : (mes == 9) ? "SEPTIEMBRE" : (mes == 10) ? "OCTUBRE" : (mes == 11) ? "NOVIEMBRE" : (mes == 12) ? "DICIEMBRE" : "")), true);
        }

        public void Text1__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = Text1.TextFormat.Format(CheckExcelValue(sender, (sp_Registro_Sel.rutemp)));
        }

        public void Text28__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Prefixes digemp with a dash so it reads as the continuation of the rutemp value
            // shown by Text1; for example, digemp 5 prints as "- 5".
            e.Value = ("- " + (ToString(sender, (sp_Registro_Sel.digemp), true)));
        }

        public void Text7__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Uses the nomunineg variable, so the page header shows one fixed name for the whole
            // run. Text24 and Text6, by contrast, read nom_unineg from the current row.
            e.Value = "UNIDAD DE NEGOCIO: " + (ToString(sender, (nomunineg), true));
        }

        public void Text23__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Only the two captions are upper-cased; the codes and names are appended as given.
            // For example, GrupoI 10, nombgrupoini "A", GrupoF 20 and nombgrupofin "B" yield "
            // GRUPO INICIAL.: 10 - A   GRUPO FINAL.: 20 - B" followed by a line break.
            e.Value = Text23.TextFormat.Format(CheckExcelValue(sender, (" " + ((("" + (("" + (("" + (("Grupo Inicial.:").ToUpper() + (("" + (" "+(GrupoI)))) + (" - " + (nombgrupoini)))))+((("   "+ ("Grupo Final.:").ToUpper())))+(" " + ((GrupoF)))))+(" - " + (nombgrupofin)))+("\r\n"))))));
        }

        /// <summary>
        /// The column captions from here down are constant strings and take nothing from the data
        /// sources.
        /// </summary>
        public void Text30__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Grupo";
        }

        public void Text31__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Acumulado";
        }

        public void Text48__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Mensual";
        }

        public void Text32__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "% Var";
        }

        public void Text34__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Real";
        }

        public void Text35__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Presupuesto\r\n";
        }

        public void Text37__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "% Var";
        }

        public void Text33__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Presupuesto\r\n";
        }

        public void Text2__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Diferencia";
        }

        public void Text3__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Real";
        }

        public void Text22__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Diferencia";
        }

        public void GroupHeaderBand2__GetValue(object sender, StiValueEventArgs e)
        {
            // Grouping value for GroupHeaderBand2. Rows with the same unineg value belong to one
            // group.
            e.Value = preCargaValores.unineg;
        }

        public void Text24__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Reads nom_unineg from the current row, so each unit group shows its own name.
            e.Value = "U. Negocio: " + (ToString(sender, (preCargaValores.nom_unineg), true));
        }

        public void GroupHeaderBand1__GetValue(object sender, StiValueEventArgs e)
        {
            // Grouping value for GroupHeaderBand1, taken from the item field of the current row.
            e.Value = preCargaValores.item;
        }

        private void Text21_Conditions(object sender, EventArgs e)
        {
            decimal VALOR;
// item is converted to decimal so the zero test works whatever type the column holds. When item is
// 0, the cell is reset to black 8-point Arial with a transparent fill and no border sides, and it
// stays enabled. The border is cloned before its sides are cleared, so the change is made on a new
// border object.
VALOR = (decimal)(ChangeType(preCargaValores.item, typeof(decimal), true));
            if ((VALOR == 0))
            {
((IStiTextBrush)sender).TextBrush = (StiBrush)new StiSolidBrush(Color.Black);
((IStiBrush)sender).Brush = (StiBrush)new StiSolidBrush(Color.Transparent);
StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8), StiConditionPermissions.All);
((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
((IStiBorder)sender).Border.Side = StiBorderSides.None;
((StiComponent)sender).Enabled = true;
            }
        }

        private void Text21_ConditionsTextValue(object sender, StiValueEventArgs e)
        {
            string tag = null; tag = ((StiComponent)sender).TagValue;
            string toolTip = null; toolTip = ((StiComponent)sender).ToolTipValue;
            string hyperLink = null; hyperLink = ((StiComponent)sender).HyperlinkValue;
            string value = (string)e.Value; decimal VALOR;
// Uses the same item test as Text21_Conditions. When item is 0, the "Item Gasto:" text built by
// Text21__GetValue is replaced with an empty string, so that group header prints nothing.
VALOR = (decimal)(ChangeType(preCargaValores.item, typeof(decimal), true));
            if ((VALOR == 0))
            {
((StiText)sender).TextValue = ToString(sender, "", true);
            }
        }

        public void Text21__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "Item Gasto: " + (ToString(sender, (preCargaValores.nom_item), true));
        }

        private void Text27_Conditions(object sender, EventArgs e)
        {
            // Text27 is disabled whenever presupuestoacumulado is nonzero, which is the exact
            // opposite of Text20_Conditions. Since both conditions test the same row, exactly one
            // of the two tests matches, so one of Text27 and Text20 is switched off. The border is
            // cloned before its sides change, as in Text21_Conditions.
            if ((preCargaValores.presupuestoacumulado != 0))
            {
((IStiTextBrush)sender).TextBrush = (StiBrush)new StiSolidBrush(Color.Black);
((IStiBrush)sender).Brush = (StiBrush)new StiSolidBrush(Color.Transparent);
StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8), StiConditionPermissions.All);
((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
((IStiBorder)sender).Border.Side = StiBorderSides.None;
((StiComponent)sender).Enabled = false;
            }
        }

        public void Text27__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Shows the literal "0" through the cell's format, in place of the percentage that
            // Text20 would compute by dividing by a zero presupuestoacumulado.
            e.Value = Text27.TextFormat.Format(CheckExcelValue(sender, ("0")));
        }

        private void Text26_Conditions(object sender, EventArgs e)
        {
            // Same pairing for the monthly figures: Text26 is disabled when presupuesto is
            // nonzero, and Text16 is disabled when presupuesto is zero.
            if ((preCargaValores.presupuesto != 0))
            {
((IStiTextBrush)sender).TextBrush = (StiBrush)new StiSolidBrush(Color.Black);
((IStiBrush)sender).Brush = (StiBrush)new StiSolidBrush(Color.Transparent);
StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8), StiConditionPermissions.All);
((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
((IStiBorder)sender).Border.Side = StiBorderSides.None;
((StiComponent)sender).Enabled = false;
            }
        }

        public void Text26__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Literal "0" shown in place of Text16's monthly percentage when presupuesto is 0.
            e.Value = Text26.TextFormat.Format(CheckExcelValue(sender, ("0")));
        }

        public void DatapreCargaValores_grupo__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Group code and name are plain text, with no TextFormat applied.
            e.Value = ToString(sender, (preCargaValores.grupo), true);
        }

        public void DatapreCargaValores_nomgrupo__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender, (preCargaValores.nomgrupo), true);
        }

        public void DatapreCargaValores_presupuesto__GetValue(object sender, StiGetValueEventArgs e)
        {
            // The four amount cells go through their own TextFormat, so number formatting is
            // configured on each component rather than here.
            e.Value = DatapreCargaValores_presupuesto.TextFormat.Format(CheckExcelValue(sender, (preCargaValores.presupuesto)));
        }

        public void DatapreCargaValores_real__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_real.TextFormat.Format(CheckExcelValue(sender, (preCargaValores.real)));
        }

        public void DatapreCargaValores_presupuestoacumulado__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_presupuestoacumulado.TextFormat.Format(CheckExcelValue(sender, (preCargaValores.presupuestoacumulado)));
        }

        public void DatapreCargaValores_realacumulado__GetValue(object sender, StiGetValueEventArgs e)
        {
            e.Value = DatapreCargaValores_realacumulado.TextFormat.Format(CheckExcelValue(sender, (preCargaValores.realacumulado)));
        }

        private void Text16_Conditions(object sender, EventArgs e)
        {
            // Disables the monthly percentage cell when presupuesto is 0, because Text16__GetValue
            // divides by that value.
            if ((preCargaValores.presupuesto == 0))
            {
((IStiTextBrush)sender).TextBrush = (StiBrush)new StiSolidBrush(Color.Black);
((IStiBrush)sender).Brush = (StiBrush)new StiSolidBrush(Color.Transparent);
StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8), StiConditionPermissions.All);
((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
((IStiBorder)sender).Border.Side = StiBorderSides.None;
((StiComponent)sender).Enabled = false;
            }
        }

        public void Text16__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Percentage by which the actual amount is under budget. For example, presupuesto 200
            // and real 150 give (200 - 150) / 200 * 100 = 25, while real 250 gives -25, so
            // overspending shows as negative.
            e.Value = Text16.TextFormat.Format(CheckExcelValue(sender, ((preCargaValores.presupuesto - preCargaValores.real) / preCargaValores.presupuesto * 100)));
        }

        public void Text18__GetValue(object sender, StiGetValueEventArgs e)
        {
            // The accumulated difference is actual minus budget, the opposite sign from the
            // percentage. For example, presupuestoacumulado 1000 and realacumulado 1200 give 200
            // here, while Text20 shows -20.
            e.Value = Text18.TextFormat.Format(CheckExcelValue(sender, (-preCargaValores.presupuestoacumulado + preCargaValores.realacumulado)));
        }

        private void Text20_Conditions(object sender, EventArgs e)
        {
            // Same guard as Text16_Conditions, applied to the accumulated percentage, whose
            // divisor is presupuestoacumulado.
            if ((preCargaValores.presupuestoacumulado == 0))
            {
((IStiTextBrush)sender).TextBrush = (StiBrush)new StiSolidBrush(Color.Black);
((IStiBrush)sender).Brush = (StiBrush)new StiSolidBrush(Color.Transparent);
StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8), StiConditionPermissions.All);
((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
((IStiBorder)sender).Border.Side = StiBorderSides.None;
((StiComponent)sender).Enabled = false;
            }
        }

        public void Text20__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Accumulated counterpart of Text16. For example, presupuestoacumulado 400 and
            // realacumulado 300 give (400 - 300) / 400 * 100 = 25.
            e.Value = Text20.TextFormat.Format(CheckExcelValue(sender, ((preCargaValores.presupuestoacumulado - preCargaValores.realacumulado) / preCargaValores.presupuestoacumulado * 100)));
        }

        public void Text25__GetValue(object sender, StiGetValueEventArgs e)
        {
            // Monthly difference, actual minus budget. For example, presupuesto 200 and real 150
            // give -200 + 150 = -50.
            e.Value = Text25.TextFormat.Format(CheckExcelValue(sender, (-preCargaValores.presupuesto + preCargaValores.real)));
        }

        public void Text6__GetValue(object sender, StiGetValueEventArgs e)
        {
            // The footer label reads nom_unineg from whichever preCargaValores row is current when
            // the footer is rendered.
            e.Value = "TOTAL EGRESOS: " + (ToString(sender, (preCargaValores.nom_unineg), true));
        }

        public void Text8__GetValue(object sender, StiGetValueEventArgs e)
        {
            ((StiGetValueEventArgs)(e)).Value = "#%#{Sum(DatapreCargaValores2,preCargaValores.presupuesto)}";
            // The placeholder names the Sum of presupuesto over DatapreCargaValores2.
            // StoreToPrinted defers the real value to Text8_GetValue_End.
            e.StoreToPrinted = true;
        }
        public string Text8_GetValue_End(StiComponent sender)
        {
            // Reads the total from Text8_Sum, converts it to decimal and formats it. For example,
            // rows with presupuesto 200, 300 and 500 give 1000 before formatting. Only the monthly
            // presupuesto is totalled by this cell.
            return Text8.TextFormat.Format(CheckExcelValue(((StiText)sender), (decimal)ChangeType(Text8_Sum.GetValue(), typeof(decimal), true)));
        }
        #endregion Methods

    }
}
