/*
 * Lays out a Stimulsoft report that lists rows of sp_conAnalisisItem with their debe, haber and
 * per-line balance, grouped and subtotalled by codItem and by cuenta, with a grand total at the
 * end. Callers set the public parameter fields before rendering. In the handlers below those
 * parameters are only printed in the page headers, and the company name is read from
 * sp_Registro_Sel. The report has two pages, PorUnidad and Por_Cuenta, whose headers mirror each
 * other, and the two Conditions handlers use Condicion to disable one of them. Totals take two
 * steps: a GetValue handler emits a #%# Sum expression with StoreToPrinted set, and the matching
 * GetValue_End method later formats the value held in the Sum service fields.
 */
#pragma warning disable 1591

using Stimulsoft.Base.Drawing;
using Stimulsoft.Report.Components;

namespace Reports {
    
    
    public partial class Informe : Stimulsoft.Report.StiReport {
        
        /// <summary>
        /// Start of the date range. Text4 and Text28 print it before "al", and FECFIN follows.
        /// Nothing in these handlers filters rows by it.
        /// </summary>
        public System.DateTime FECINI;
        
        public System.DateTime FECFIN;
        
        /// <summary>
        /// First account of the account range. Text7 and Text30 print it as a string through their
        /// own TextFormat, and CTAFIN closes the range after "al".
        /// </summary>
        public string CTAINI;
        
        public string CTAFIN;
        
        /// <summary>
        /// First item code of the item range. Text23 and Text40 print it, and Text27 and Text41
        /// print ITEMFIN after "al".
        /// </summary>
        public int ITEMINI;
        
        public int ITEMFIN;
        
        public string RutEmpresa;
        
        /// <summary>
        /// Chooses the page to show. A value of 1 disables Por_Cuenta and 2 disables PorUnidad. Any
        /// other value passes both Conditions handlers without change, so both pages stay enabled.
        /// </summary>
        public int Condicion;
        
        public bool SoloSaldo;
        
        /// <summary>
        /// Page that PorUnidad_Conditions disables when Condicion is 2. Its header, group, data and
        /// footer bands are the fields that follow, up to PorUnidad_Watermark.
        /// </summary>
        public Stimulsoft.Report.Components.StiPage PorUnidad;
        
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
        
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand1;
        
        public Stimulsoft.Report.Components.StiText Text88;
        
        public Stimulsoft.Report.Components.StiText Text89;
        
        /// <summary>
        /// Outer grouping band keyed on codItem. Text31 and Text32 name it as their Sum scope, so
        /// the "Total Item" figures restart for each item.
        /// </summary>
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand1;
        
        public Stimulsoft.Report.Components.StiText Text26;
        
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand1;
        
        public Stimulsoft.Report.Components.StiText Text11;
        
        public Stimulsoft.Report.Components.StiText Text10;
        
        public Stimulsoft.Report.Components.StiText Text12;
        
        public Stimulsoft.Report.Components.StiText Text13;
        
        public Stimulsoft.Report.Components.StiText Text9;
        
        public Stimulsoft.Report.Components.StiText Text14;
        
        public Stimulsoft.Report.Components.StiText Text15;
        
        public Stimulsoft.Report.Components.StiText Text20;
        
        public Stimulsoft.Report.Components.StiText Text24;
        
        /// <summary>
        /// Grouping band keyed on cuenta. Text71 and Text72 name it as their Sum scope, so the
        /// "Total Cuenta" figures restart for each account.
        /// </summary>
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand3;
        
        /// <summary>
        /// Detail band. Every text handler under it reads the current row of sp_conAnalisisItem,
        /// and Text76 and Text77 name this band as their scope for the overall totals.
        /// </summary>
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
        
        public Stimulsoft.Report.Components.StiText Text75;
        
        public Stimulsoft.Report.Components.StiText Text71;
        
        /// <summary>
        /// Aggregator behind Text71. Text71_GetValue_End reads its result once the total is final,
        /// converts it to decimal and formats it.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text71_Sum;
        
        public Stimulsoft.Report.Components.StiText Text72;
        
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text72_Sum;
        
        public Stimulsoft.Report.Components.StiText Text74;
        
        /// <summary>
        /// Sum1 and Sum2 pair up for Text74. The end method subtracts Sum2 from Sum1, which matches
        /// the debe-minus-haber expression that Text74__GetValue emits.
        /// </summary>
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum1;
        
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum2;
        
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
        
        public Stimulsoft.Report.Components.StiWatermark PorUnidad_Watermark;
        
        /// <summary>
        /// Second page, which Por_Cuenta_Conditions disables when Condicion is 1. Its header texts
        /// Text8 to Text46 repeat the PorUnidad header with the same parameters.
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
        
        public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand2;
        
        public Stimulsoft.Report.Components.StiText Text90;
        
        public Stimulsoft.Report.Components.StiText Text91;
        
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand2;
        
        public Stimulsoft.Report.Components.StiText Text47;
        
        public Stimulsoft.Report.Components.StiHeaderBand HeaderBand2;
        
        public Stimulsoft.Report.Components.StiText Text48;
        
        public Stimulsoft.Report.Components.StiText Text49;
        
        public Stimulsoft.Report.Components.StiText Text50;
        
        public Stimulsoft.Report.Components.StiText Text51;
        
        public Stimulsoft.Report.Components.StiText Text52;
        
        public Stimulsoft.Report.Components.StiText Text53;
        
        public Stimulsoft.Report.Components.StiText Text54;
        
        public Stimulsoft.Report.Components.StiText Text55;
        
        public Stimulsoft.Report.Components.StiText Text56;
        
        public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand4;
        
        public Stimulsoft.Report.Components.StiDataBand DataBand1;
        
        public Stimulsoft.Report.Components.StiText Text57;
        
        public Stimulsoft.Report.Components.StiText Text58;
        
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
        
        public Stimulsoft.Report.Components.StiText Text69;
        
        public Stimulsoft.Report.Components.StiText Text66;
        
        public Stimulsoft.Report.Dictionary.StiSumDoubleFunctionService Text66_SumD;
        
        public Stimulsoft.Report.Components.StiText Text67;
        
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text67_Sum;
        
        public Stimulsoft.Report.Components.StiText Text68;
        
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text68_Sum1;
        
        public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text68_Sum2;
        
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
        
        public Stimulsoft.Report.Print.StiPrinterSettings Informe_PrinterSettings;
        
        /// <summary>
        /// Company source. Only nombre_fantasia is read from it, by Text6 and Text45 in the two
        /// page headers.
        /// </summary>
        public Informe.sp_Registro_SelDataSource sp_Registro_Sel;
        
        /// <summary>
        /// Row source for the group keys, bookmarks, detail cells and totals. Each handler reads
        /// whichever row the engine is on when it fires, so a value belongs to the row or group
        /// being rendered at that moment.
        /// </summary>
        public Informe.sp_conAnalisisItemDataSource sp_conAnalisisItem;

        /// <summary>
        /// The handlers dereference component fields such as Text4.TextFormat, so
        /// InitializeComponent has to populate them before the report renders.
        /// </summary>
        public Informe() {
            this.InitializeComponent();
        }

        /// <summary>
        /// When Condicion is 2, makes the sender transparent and borderless and disables it, which
        /// leaves only Por_Cuenta in the output. Any other value returns without touching the
        /// sender. The sender is cast to IStiBrush, IStiBorder and StiComponent, so it has to
        /// implement all three or a cast throws InvalidCastException.
        /// </summary>
        private void PorUnidad_Conditions(object sender, System.EventArgs e) {
			#region getHideCondition
			if (Condicion == 2)
			{
IStiBrush param0=(IStiBrush)((object)sender);
// A transparent solid brush replaces whatever fill the page had, so nothing is painted even before
// Enabled is cleared.
StiSolidBrush param1=new StiSolidBrush(System.Drawing.Color.Transparent);
param0.Brush=param1;

//-----------------
IStiBorder param3=(IStiBorder)((object)sender);
		// The border is cloned before Side is changed. Setting Side below therefore edits a new
		// StiBorder instance instead of the object that was assigned before this handler ran.
		param3.Border=(StiBorder)param3.Border.Clone();
//-----------------
param3=(IStiBorder)((object)sender);
// Re-casting the same sender yields the same component, whose Border is now the clone, so removing
// every side affects only that copy.
param3.Border.Side=StiBorderSides.None;

//-----------------
StiComponent param2=(StiComponent)((object)sender);
// Disabling the component is what removes the page from rendering. The brush and border steps
// above only change its appearance.
param2.Enabled=false;

			}
			#endregion getHideCondition
		}

        /// <summary>
        /// Fixed Spanish caption. The trailing \r\n adds a line break after the title text, as it
        /// does in Text10, Text15, Text24 and Text8.
        /// </summary>
        public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Análisis de Item de Gasto\r\n";
			#endregion getTextValue
		}

        public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Fecha :";
			#endregion getTextValue
		}

        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Cuentas :";
			#endregion getTextValue
		}

        /// <summary>
        /// FECINI passes through CheckExcelValue and is then formatted by Text4's own TextFormat.
        /// The date pattern is therefore set on the component, not in this code.
        /// </summary>
        public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=Text4.TextFormat.Format(CheckExcelValue(sender,((System.DateTime)(FECINI))));
			#endregion getTextValue
		}

        public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=Text5.TextFormat.Format(CheckExcelValue(sender,((System.DateTime)(FECFIN))));
			#endregion getTextValue
		}

        public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// CTAINI is a string, so the cast has no effect on the value. TextFormat still applies
			// whatever format Text7 defines.
			e.Value=Text7.TextFormat.Format(CheckExcelValue(sender,((string)(CTAINI))));
			#endregion getTextValue
		}

        public void Text19__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=Text19.TextFormat.Format(CheckExcelValue(sender,((string)(CTAFIN))));
			#endregion getTextValue
		}

        public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Item de Gasto :";
			#endregion getTextValue
		}

        public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// ITEMINI is boxed as an int, so a numeric TextFormat on Text23 can apply, for example
			// to show thousands separators.
			e.Value=Text23.TextFormat.Format(CheckExcelValue(sender,((int)(ITEMINI))));
			#endregion getTextValue
		}

        public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=Text27.TextFormat.Format(CheckExcelValue(sender,((int)(ITEMFIN))));
			#endregion getTextValue
		}

        /// <summary>
        /// Text35, Text36 and Text37 each print "al" between the two ends of a range, so a header
        /// line reads, for example, "Item de Gasto : 100 al 250".
        /// </summary>
        public void Text35__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="al";
			#endregion getTextValue
		}

        public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="al";
			#endregion getTextValue
		}

        public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="al";
			#endregion getTextValue
		}

        public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Prints nombre_fantasia from whatever row sp_Registro_Sel is positioned on. Text45
			// repeats this on the Por_Cuenta page.
			e.Value=ToString(sender,sp_Registro_Sel.nombre_fantasia ,true);
			#endregion getTextValue
		}

        public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Prints the report's current date through Text73's TextFormat.
			e.Value=Text73.TextFormat.Format(CheckExcelValue(sender,((System.DateTime)(this.Today))));
			#endregion getTextValue
		}

        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Prints the current time through Text88's TextFormat, in the page footer band beside
			// Text89.
			e.Value=Text88.TextFormat.Format(CheckExcelValue(sender,((System.DateTime)(this.Time))));
			#endregion getTextValue
		}

        /// <summary>
        /// Emits a PageNofM placeholder and keeps the printed component. The total page count is
        /// known only after every page exists, so Text89_GetValue_End supplies the final text
        /// later.
        /// </summary>
        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="#%#{PageNofM}";
			e.StoreToPrinted = true;
			#endregion getTextValue
		}

        /// <summary>
        /// Runs once rendering is complete and returns this.PageNofM as text, which replaces the
        /// placeholder that Text89__GetValue stored.
        /// </summary>
        public string Text89_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			#region getTextValueEnd
			return ToString(sender,this.PageNofM,true);
			#endregion getTextValueEnd
		}

        /// <summary>
        /// Bookmark entry for each item group, joined as code and name. For example, codItem 40
        /// with Item "Fletes" gives "40 - Fletes".
        /// </summary>
        public void GroupHeaderBand1__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e) {
			#region BookmarkEvent
			e.Value=ToString(sp_conAnalisisItem.codItem)+" - "+ToString(sp_conAnalisisItem.Item);
			#endregion BookmarkEvent
		}

        /// <summary>
        /// Group key. Rows that share a codItem value belong to one item group, and the item-scoped
        /// sums in Text31 and Text32 start over for each new key.
        /// </summary>
        public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e) {
			#region GroupEvent
			e.Value=sp_conAnalisisItem.codItem;
			#endregion GroupEvent
		}

        public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Prefixes the item name with "ITEM: ". In C#, string concatenation treats a null Item
			// as empty, so a missing name prints as "ITEM: " alone.
			e.Value=Text26.TextFormat.Format(CheckExcelValue(sender,((string)("ITEM: "+sp_conAnalisisItem.Item))));
			#endregion getTextValue
		}

        /// <summary>
        /// Column captions for the detail table. Text10, Text12, Text9, Text13, Text14, Text15,
        /// Text20 and Text24 supply the other headings in the same way.
        /// </summary>
        public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Número";
			#endregion getTextValue
		}

        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Fecha\r\n";
			#endregion getTextValue
		}

        public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Tipo";
			#endregion getTextValue
		}

        public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Debe";
			#endregion getTextValue
		}

        public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Glosa";
			#endregion getTextValue
		}

        public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Haber";
			#endregion getTextValue
		}

        public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="#\r\n";
			#endregion getTextValue
		}

        public void Text20__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Saldo";
			#endregion getTextValue
		}

        public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Cuenta\r\n";
			#endregion getTextValue
		}

        public void GroupHeaderBand3__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e) {
			#region BookmarkEvent
			// Bookmark entry for each account group. For example, cuenta "5101" with NombreCuenta
			// "Gastos" gives "5101 - Gastos".
			e.Value=ToString(sp_conAnalisisItem.cuenta)+" - "+ToString(sp_conAnalisisItem.NombreCuenta);
			#endregion BookmarkEvent
		}

        public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e) {
			#region GroupEvent
			// Inner group key. A change of cuenta starts a new account group, and the
			// GroupHeaderBand3-scoped totals Text71 and Text72 restart with it.
			e.Value=sp_conAnalisisItem.cuenta;
			#endregion GroupEvent
		}

        public void Datasp_conAnalisisCtaCte_fecha__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// The row's fecha is cast to DateTime and formatted by the cell's TextFormat, the same
			// way the header dates are.
			e.Value=Datasp_conAnalisisCtaCte_fecha.TextFormat.Format(CheckExcelValue(sender,((System.DateTime)(sp_conAnalisisItem.fecha))));
			#endregion getTextValue
		}

        public void Datasp_conAnalisisCtaCte_numero__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e) {
			#region TagEvent
			// Builds the tag for the numero cell as "tipo - numero - - fecha", with fecha written
			// as a two-digit day, two-digit month and four-digit year separated by dots. The false
			// flag differs from the true that the display handlers pass.
			e.Value=ToString(sender,sp_conAnalisisItem.tipo,false)+" - "+ToString(sender,sp_conAnalisisItem.numero,false) + " - - " + ToString(sender,Format("{0:dd.MM.yyyy}", sp_conAnalisisItem.fecha),false);
			#endregion TagEvent
		}

        public void Datasp_conAnalisisCtaCte_numero__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Shows the voucher number. The tag built just above is attached to this same
			// component.
			e.Value=ToString(sender,sp_conAnalisisItem.numero,true);
			#endregion getTextValue
		}

        public void Datasp_conAnalisisCtaCte_TipoComprobante__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=ToString(sender,sp_conAnalisisItem.TipoComprobante,true);
			#endregion getTextValue
		}

        public void Datasp_conAnalisisCtaCte_glosa_linea__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=ToString(sender,sp_conAnalisisItem.glosa_linea,true);
			#endregion getTextValue
		}

        public void Datasp_conAnalisisCtaCte_debe__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Casts debe to decimal so that the cell's numeric TextFormat applies. The haber cell
			// below does the same.
			e.Value=Datasp_conAnalisisCtaCte_debe.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(sp_conAnalisisItem.debe))));
			#endregion getTextValue
		}

        public void Datasp_conAnalisisCtaCte_haber__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=Datasp_conAnalisisCtaCte_haber.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(sp_conAnalisisItem.haber))));
			#endregion getTextValue
		}

        public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Prints the row's linea value in the "#" column.
			e.Value=ToString(sender,sp_conAnalisisItem.linea,true);
			#endregion getTextValue
		}

        public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Balance of this row only, debe minus haber, not a running balance. For example, debe
			// 0 and haber 350 print -350, and the next row starts again from its own figures.
			e.Value=Text21.TextFormat.Format(CheckExcelValue(sender,(sp_conAnalisisItem.debe-sp_conAnalisisItem.haber)));
			#endregion getTextValue
		}

        public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Prints the row's account in the "Cuenta" column.
			e.Value=ToString(sender,sp_conAnalisisItem.cuenta,true);
			#endregion getTextValue
		}

        public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Fixed label passed through TextFormat, unlike the plain caption handlers, so any
			// format set on Text75 still applies.
			e.Value=Text75.TextFormat.Format(CheckExcelValue(sender,((string)("Total Cuenta"))));
			#endregion getTextValue
		}

        public void Text71__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region SumEvent
			// Sums debe over the GroupHeaderBand3 scope, which is one account. StoreToPrinted
			// keeps the printed component so that Text71_GetValue_End can write the figure once
			// the group is finished.
			e.Value="#%#{Sum(GroupHeaderBand3,sp_conAnalisisItem.debe)}";
			e.StoreToPrinted = true;
			#endregion SumEvent
		}

        public string Text71_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			#region getTextValueEnd
			// Reads the aggregator's result, converts it with ChangeType to decimal, then formats
			// it. For example, rows with debe 100, 250 and 0 in one account give 350.
			return Text71.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(ChangeType(Text71_Sum.GetValue(),typeof(System.Decimal),true)))));
			#endregion getTextValueEnd
		}

        public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region SumEvent
			// Sums haber for the same account scope as Text71. Text72_GetValue_End formats the
			// result.
			e.Value="#%#{Sum(GroupHeaderBand3,sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
			#endregion SumEvent
		}

        public string Text72_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			#region getTextValueEnd
			return Text72.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(ChangeType(Text72_Sum.GetValue(),typeof(System.Decimal),true)))));
			#endregion getTextValueEnd
		}

        public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region SumEvent
			// Account-level balance, emitted as the difference of two sums. The end method
			// computes it from Text74_Sum1 and Text74_Sum2.
			e.Value="#%#{Sum(sp_conAnalisisItem.debe)-Sum(sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
			#endregion SumEvent
		}

        public string Text74_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			#region getTextValueEnd
			// Subtracts the haber sum from the debe sum after both are converted to decimal. For
			// example, debe 1,500 and haber 400 give 1,100.
			return Text74.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(ChangeType(Text74_Sum1.GetValue(),typeof(System.Decimal),true))-(System.Decimal)(ChangeType(Text74_Sum2.GetValue(),typeof(System.Decimal),true)))));
			#endregion getTextValueEnd
		}

        public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// "Total Item" label for the item subtotal row.
			e.Value=Text34.TextFormat.Format(CheckExcelValue(sender,((string)("Total Item"))));
			#endregion getTextValue
		}

        public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region SumEvent
			// Same pattern as Text71, but the scope is GroupHeaderBand1, so the total covers every
			// account under the current codItem.
			e.Value="#%#{Sum(GroupHeaderBand1,sp_conAnalisisItem.debe)}";
			e.StoreToPrinted = true;
			#endregion SumEvent
		}

        public string Text31_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			#region getTextValueEnd
			// Formats the item-level debe total from Text31_Sum after converting it to decimal.
			return Text31.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(ChangeType(Text31_Sum.GetValue(),typeof(System.Decimal),true)))));
			#endregion getTextValueEnd
		}

        public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region SumEvent
			e.Value="#%#{Sum(GroupHeaderBand1,sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
			#endregion SumEvent
		}

        public string Text32_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			#region getTextValueEnd
			// Formats the item-level haber total from Text32_Sum after converting it to decimal.
			return Text32.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(ChangeType(Text32_Sum.GetValue(),typeof(System.Decimal),true)))));
			#endregion getTextValueEnd
		}

        public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region SumEvent
			// Item-level balance, built the same way as Text74 and evaluated at the end from
			// Text33_Sum1 and Text33_Sum2.
			e.Value="#%#{Sum(sp_conAnalisisItem.debe)-Sum(sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
			#endregion SumEvent
		}

        public string Text33_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			#region getTextValueEnd
			// Item debe sum minus item haber sum. For example, 3,000 and 1,200 give 1,800.
			return Text33.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(ChangeType(Text33_Sum1.GetValue(),typeof(System.Decimal),true))-(System.Decimal)(ChangeType(Text33_Sum2.GetValue(),typeof(System.Decimal),true)))));
			#endregion getTextValueEnd
		}

        public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// "Total General" label for the grand-total row.
			e.Value=Text79.TextFormat.Format(CheckExcelValue(sender,((string)("Total General"))));
			#endregion getTextValue
		}

        public void Text76__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region SumEvent
			// Sums debe over the Datasp_conAnalisisCtaCte detail band rather than a group, so the
			// figure is not reset by a change of item or account.
			e.Value="#%#{Sum(Datasp_conAnalisisCtaCte,sp_conAnalisisItem.debe)}";
			e.StoreToPrinted = true;
			#endregion SumEvent
		}

        public string Text76_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			#region getTextValueEnd
			// Formats the grand debe total from Text76_Sum after converting it to decimal.
			return Text76.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(ChangeType(Text76_Sum.GetValue(),typeof(System.Decimal),true)))));
			#endregion getTextValueEnd
		}

        public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region SumEvent
			// Grand haber total over the same detail band as Text76.
			e.Value="#%#{Sum(Datasp_conAnalisisCtaCte,sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
			#endregion SumEvent
		}

        public string Text77_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			#region getTextValueEnd
			return Text77.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(ChangeType(Text77_Sum.GetValue(),typeof(System.Decimal),true)))));
			#endregion getTextValueEnd
		}

        public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region SumEvent
			// Grand balance, the difference of the overall debe and haber sums.
			// Text78_GetValue_End resolves it.
			e.Value="#%#{Sum(sp_conAnalisisItem.debe)-Sum(sp_conAnalisisItem.haber)}";
			e.StoreToPrinted = true;
			#endregion SumEvent
		}

        public string Text78_GetValue_End(Stimulsoft.Report.Components.StiComponent sender) {
			#region getTextValueEnd
			// Overall debe minus overall haber. For example, 10,000 and 7,500 give 2,500.
			return Text78.TextFormat.Format(CheckExcelValue(sender,((System.Decimal)(ChangeType(Text78_Sum1.GetValue(),typeof(System.Decimal),true))-(System.Decimal)(ChangeType(Text78_Sum2.GetValue(),typeof(System.Decimal),true)))));
			#endregion getTextValueEnd
		}

        /// <summary>
        /// Mirror of PorUnidad_Conditions that acts when Condicion is 1. The two handlers test
        /// different values, so no single value disables both pages.
        /// </summary>
        private void Por_Cuenta_Conditions(object sender, System.EventArgs e) {
			#region getHideCondition
			if (Condicion == 1)
			{
IStiBrush param0=(IStiBrush)((object)sender);
StiSolidBrush param1=new StiSolidBrush(System.Drawing.Color.Transparent);
param0.Brush=param1;

//-----------------
IStiBorder param3=(IStiBorder)((object)sender);
		// Clones the border before changing Side, as in PorUnidad_Conditions, so the change is
		// made on a new StiBorder instance.
		param3.Border=(StiBorder)param3.Border.Clone();
//-----------------
param3=(IStiBorder)((object)sender);
param3.Border.Side=StiBorderSides.None;

//-----------------
StiComponent param2=(StiComponent)((object)sender);
// Disabling the component is what drops the Por_Cuenta page from the rendered output.
param2.Enabled=false;

			}
			#endregion getHideCondition
		}

        /// <summary>
        /// Header texts Text8 to Text46 on the Por_Cuenta page repeat the PorUnidad captions. A
        /// change to one page's header has to be copied to the other for the two layouts to match.
        /// </summary>
        public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Análisis de Item de Gasto\r\n";
			#endregion getTextValue
		}

        public void Text17__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Fecha :";
			#endregion getTextValue
		}

        public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Cuentas :";
			#endregion getTextValue
		}

        public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Same FECINI value as Text4, formatted by Text28's own TextFormat, so the two pages
			// can show the date differently if their formats differ.
			e.Value=Text28.TextFormat.Format(CheckExcelValue(sender,((System.DateTime)(FECINI))));
			#endregion getTextValue
		}

        public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=Text29.TextFormat.Format(CheckExcelValue(sender,((System.DateTime)(FECFIN))));
			#endregion getTextValue
		}

        public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=Text30.TextFormat.Format(CheckExcelValue(sender,((string)(CTAINI))));
			#endregion getTextValue
		}

        public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=Text38.TextFormat.Format(CheckExcelValue(sender,((string)(CTAFIN))));
			#endregion getTextValue
		}

        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="Item de Gasto :";
			#endregion getTextValue
		}

        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=Text40.TextFormat.Format(CheckExcelValue(sender,((int)(ITEMINI))));
			#endregion getTextValue
		}

        public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value=Text41.TextFormat.Format(CheckExcelValue(sender,((int)(ITEMFIN))));
			#endregion getTextValue
		}

        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Text42, Text43 and Text44 supply the "al" separators for the Por_Cuenta header
			// ranges.
			e.Value="al";
			#endregion getTextValue
		}

        public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="al";
			#endregion getTextValue
		}

        public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			e.Value="al";
			#endregion getTextValue
		}

        public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Company name from sp_Registro_Sel.nombre_fantasia, the same value Text6 prints on
			// the other page.
			e.Value=ToString(sender,sp_Registro_Sel.nombre_fantasia ,true);
			#endregion getTextValue
		}

        public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e) {
			#region getTextValue
			// Current date for the Por_Cuenta header, mirroring Text73.
			e.Value=Text46.TextFormat.Format(CheckExcelValue(sender,((System.DateTime)(this.Today))));
			#endregion getTextValue
		}
    }
}

#pragma warning restore 1591
