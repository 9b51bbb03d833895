/*
 * A Stimulsoft report that lists accounting movements from the sp_conAnalisisUnidad data source on
 * pages named PorAnalisis, PorUnidad and PorCuenta, with the selection range from the public
 * variables printed in each page header. The rendering engine calls the event handlers below to
 * fill each text component as it lays out bands: a GetValue handler sets e.Value for the current
 * row, while values prefixed with "#%#" and flagged StoreToPrinted are completed later by the
 * matching _GetValue_End method, once totals or page counts are known. Grouping handlers return
 * the key that starts a new group and the bookmark text for it. PorAnalisis_Conditions switches a
 * component off unless Condicion equals 3, and the company name comes from the separate
 * sp_Registro_Sel source.
 */
namespace Reports
{
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Components.TextFormats;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Events;
    using Stimulsoft.Report.Print;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Data;

    public partial class Informe : StiReport
    {
        /// <summary>
        /// The component fields declared below have no initializers, so they stay null until
        /// InitializeComponent runs; handlers such as Text101__GetValue dereference them and depend
        /// on this call having completed.
        /// </summary>
        public Informe()
        {
            InitializeComponent();
        }

        #region StiReport Designer generated code - do not modify
		#region Variables
		/// <summary>
		/// Start of the date range, printed in the page header through Text101__GetValue.
		/// </summary>
		public System.DateTime FECINI;

		/// <summary>
		/// End of the date range, printed through Text102__GetValue.
		/// </summary>
		public System.DateTime FECFIN;

		/// <summary>
		/// First account of the selected range, printed through Text103__GetValue; kept as a
		/// string, so it is shown as given.
		/// </summary>
		public string CTAINI;

		/// <summary>
		/// Last account of the selected range, printed through Text104__GetValue.
		/// </summary>
		public string CTAFIN;

		/// <summary>
		/// Lower business-unit bound, printed through Text109__GetValue.
		/// </summary>
		public int UNIDADINI;

		/// <summary>
		/// Upper business-unit bound, printed through Text110__GetValue.
		/// </summary>
		public int UNIDADFIN;

		public string RutEmpresa;

		/// <summary>
		/// Read by PorAnalisis_Conditions: only the value 3 leaves the affected component visible;
		/// any other value, for example 1, hides it.
		/// </summary>
		public Int32 Condicion;

		public bool SoloSaldo;

		public StiPage PorAnalisis;

		public StiPageHeaderBand PageHeaderBand3;

		public StiText Text27;

		public StiText Text35;

		public StiText Text101;

		public StiText Text102;

		public StiText Text103;

		public StiText Text104;

		public StiText Text109;

		public StiText Text110;

		public StiText Text111;

		public StiText Text112;

		public StiText Text113;

		public StiText Text114;

		public StiText Text115;

		public StiText Text116;

		public StiText Text117;

		public StiText Text118;

		public StiText Text119;

		public StiText Text120;

		public StiPageFooterBand PageFooterBand3;

		public StiText Text121;

		public StiText Text122;

		public StiGroupHeaderBand GroupHeaderBand7;

		public StiText Text157;

		public StiGroupHeaderBand GroupHeaderBand5;

		public StiText Text123;

		public StiGroupHeaderBand GroupHeaderBand6;

		public StiText Text133;

		public StiHeaderBand HeaderBand3;

		public StiText Text124;

		public StiText Text125;

		public StiText Text126;

		public StiText Text127;

		public StiText Text128;

		public StiText Text129;

		public StiText Text130;

		public StiText Text131;

		public StiText Text132;

		public StiDataBand DataBand2;

		public StiText Text134;

		public StiText Text135;

		/// <summary>
		/// Drill-down interaction on the voucher-number cell; its tag text is produced by
		/// Text135__GetTag.
		/// </summary>
		public StiInteraction Text135_Interaction;

		public StiText Text136;

		public StiInteraction Text136_Interaction;

		public StiText Text137;

		public StiText Text138;

		public StiText Text139;

		public StiText Text140;

		public StiText Text141;

		public StiText Text142;

		public StiGroupFooterBand GroupFooterBand5;

		public StiText Text143;

		public StiText Text144;

		/// <summary>
		/// Aggregate behind the debit subtotal; Text144_GetValue_End reads its result once the
		/// group is complete.
		/// </summary>
		public StiSumDecimalFunctionService Text144_Sum;

		public StiText Text145;

		public StiSumDecimalFunctionService Text145_Sum;

		public StiText Text146;

		public StiSumDecimalFunctionService Text146_Sum1;

		public StiSumDecimalFunctionService Text146_Sum2;

		public StiText Text147;

		public StiText Text148;

		public StiGroupFooterBand GroupFooterBand6;

		public StiText Text149;

		public StiText Text150;

		public StiSumDecimalFunctionService Text150_Sum;

		public StiText Text151;

		public StiSumDecimalFunctionService Text151_Sum;

		public StiText Text152;

		public StiSumDecimalFunctionService Text152_Sum1;

		public StiSumDecimalFunctionService Text152_Sum2;

		public StiText Text162;

		public StiGroupFooterBand GroupFooterBand7;

		public StiText Text158;

		public StiText Text159;

		public StiSumDecimalFunctionService Text159_Sum;

		public StiText Text160;

		public StiSumDecimalFunctionService Text160_Sum;

		public StiText Text161;

		public StiSumDecimalFunctionService Text161_Sum1;

		public StiSumDecimalFunctionService Text161_Sum2;

		public StiText Text163;

		public StiFooterBand FooterBand3;

		public StiText Text153;

		public StiText Text154;

		public StiSumDecimalFunctionService Text154_Sum;

		public StiText Text155;

		public StiSumDecimalFunctionService Text155_Sum;

		public StiText Text156;

		public StiSumDecimalFunctionService Text156_Sum1;

		public StiSumDecimalFunctionService Text156_Sum2;

		public StiWatermark PorAnalisis_Watermark;

		public StiPage PorUnidad;

		public StiPageHeaderBand PageHeaderBand1;

		public StiText Text98;

		public StiText Text1;

		public StiText Text4;

		public StiText Text5;

		public StiText Text6;

		public StiText Text7;

		public StiText Text22;

		public StiText Text23;

		public StiText Text36;

		public StiText Text37;

		public StiText Text73;

		public StiText Text99;

		public StiText Text100;

		public StiText Text105;

		public StiText Text106;

		public StiText Text107;

		public StiText Text108;

		public StiText Text2;

		public StiPageFooterBand PageFooterBand1;

		public StiText Text88;

		public StiText Text89;

		public StiGroupHeaderBand GroupHeaderBand1;

		public StiText Text26;

		public StiHeaderBand HeaderBand1;

		public StiText Text11;

		public StiText Text10;

		public StiText Text12;

		public StiText Text13;

		public StiText Text9;

		public StiText Text14;

		public StiText Text15;

		public StiText Text20;

		public StiText Text24;

		public StiGroupHeaderBand GroupHeaderBand3;

		public StiText Text92;

		public StiDataBand Datasp_conAnalisisCtaCte;

		public StiText Datasp_conAnalisisCtaCte_fecha;

		public StiText Datasp_conAnalisisCtaCte_numero;

		public StiInteraction Datasp_conAnalisisCtaCte_numero_Interaction;

		public StiText Datasp_conAnalisisCtaCte_TipoComprobante;

		public StiInteraction Datasp_conAnalisisCtaCte_TipoComprobante_Interaction;

		public StiText Datasp_conAnalisisCtaCte_glosa_linea;

		public StiText Datasp_conAnalisisCtaCte_debe;

		public StiText Datasp_conAnalisisCtaCte_haber;

		public StiText Text16;

		public StiText Text21;

		public StiText Text25;

		public StiGroupFooterBand GroupFooterBand3;

		public StiText Text75;

		public StiText Text71;

		public StiSumDecimalFunctionService Text71_Sum;

		public StiText Text72;

		public StiSumDecimalFunctionService Text72_Sum;

		public StiText Text74;

		public StiSumDecimalFunctionService Text74_Sum1;

		public StiSumDecimalFunctionService Text74_Sum2;

		public StiText Text3;

		public StiText Text19;

		public StiGroupFooterBand GroupFooterBand1;

		public StiText Text34;

		public StiText Text31;

		public StiSumDecimalFunctionService Text31_Sum;

		public StiText Text32;

		public StiSumDecimalFunctionService Text32_Sum;

		public StiText Text33;

		public StiSumDecimalFunctionService Text33_Sum1;

		public StiSumDecimalFunctionService Text33_Sum2;

		public StiFooterBand FooterBand1;

		public StiText Text79;

		public StiText Text76;

		public StiSumDecimalFunctionService Text76_Sum;

		public StiText Text77;

		public StiSumDecimalFunctionService Text77_Sum;

		public StiText Text78;

		public StiSumDecimalFunctionService Text78_Sum1;

		public StiSumDecimalFunctionService Text78_Sum2;

		public StiWatermark PorUnidad_Watermark;

		public StiPage PorCuenta;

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

		public StiText Text95;

		public StiText Text96;

		public StiText Text97;

		public StiPageFooterBand PageFooterBand2;

		public StiText Text90;

		public StiText Text91;

		public StiGroupHeaderBand GroupHeaderBand2;

		public StiText Text47;

		public StiHeaderBand HeaderBand2;

		public StiText Text48;

		public StiText Text49;

		public StiText Text50;

		public StiText Text51;

		public StiText Text52;

		public StiText Text53;

		public StiText Text54;

		public StiText Text55;

		public StiText Text56;

		public StiText Text93;

		public StiGroupHeaderBand GroupHeaderBand4;

		public StiDataBand DataBand1;

		public StiText Text57;

		public StiText Text58;

		public StiInteraction Text58_Interaction;

		public StiText Text59;

		public StiText Text60;

		public StiText Text61;

		public StiText Text62;

		public StiText Text63;

		public StiText Text64;

		public StiText Text65;

		public StiText Text70;

		public StiText Text94;

		public StiGroupFooterBand GroupFooterBand4;

		public StiText Text83;

		public StiText Text80;

		public StiSumDecimalFunctionService Text80_Sum;

		public StiText Text81;

		public StiSumDecimalFunctionService Text81_Sum;

		public StiText Text82;

		public StiSumDecimalFunctionService Text82_Sum1;

		public StiSumDecimalFunctionService Text82_Sum2;

		public StiGroupFooterBand GroupFooterBand2;

		public StiText Text69;

		public StiText Text66;

		public StiSumDecimalFunctionService Text66_Sum;

		public StiText Text67;

		public StiSumDecimalFunctionService Text67_Sum;

		public StiText Text68;

		public StiSumDecimalFunctionService Text68_Sum1;

		public StiSumDecimalFunctionService Text68_Sum2;

		public StiFooterBand FooterBand2;

		public StiText Text87;

		public StiText Text84;

		public StiSumDecimalFunctionService Text84_Sum;

		public StiText Text85;

		public StiSumDecimalFunctionService Text85_Sum;

		public StiText Text86;

		public StiSumDecimalFunctionService Text86_Sum1;

		public StiSumDecimalFunctionService Text86_Sum2;

		public StiWatermark PorCuenta_Watermark;

		public StiPrinterSettings Informe_PrinterSettings;

		/// <summary>
		/// Source of the company name shown by Text112; only its current row is read.
		/// </summary>
		public sp_Registro_SelDataSource sp_Registro_Sel;

		/// <summary>
		/// Row source for the analysis page; every handler reads the columns of the row the engine
		/// is positioned on, so values are only meaningful while a row is being rendered.
		/// </summary>
		public sp_conAnalisisUnidadDataSource sp_conAnalisisUnidad;
		#endregion Variables

		#region Events
		/// <summary>
		/// Runs as a condition on the sender component. When Condicion is anything but 3, the brush
		/// becomes transparent, the border is cloned before its sides are cleared so the change
		/// touches only this sender's own copy, and the component is disabled so nothing of it is
		/// rendered. With Condicion equal to 3 the component keeps its designed appearance.
		/// </summary>
		private void PorAnalisis_Conditions(object sender, System.EventArgs e)
		{
			if (Condicion != 3)
			{
				((IStiBrush)sender).Brush = new StiSolidBrush(System.Drawing.Color.Transparent);
				((IStiBorder)sender).Border = ((StiBorder)(((IStiBorder)sender).Border.Clone()));
				((IStiBorder)sender).Border.Side = StiBorderSides.None;
				((StiComponent)sender).Enabled = false;
			}
		}

		public void Text27__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Outputs only a line break.
			e.Value = "\r\n";
		}

		public void Text35__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Análisis Adicional por U. Negocio";
		}

		public void Text101__GetValue(object sender, StiGetValueEventArgs e)
		{
			// The raw date passes through CheckExcelValue and then Text101's own TextFormat, so
			// the displayed date pattern is set on the component, not here.
			e.Value = this.Text101.TextFormat.Format(CheckExcelValue(sender, FECINI));
		}

		public void Text102__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = this.Text102.TextFormat.Format(CheckExcelValue(sender, FECFIN));
		}

		public void Text103__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = this.Text103.TextFormat.Format(CheckExcelValue(sender, CTAINI));
		}

		public void Text104__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = this.Text104.TextFormat.Format(CheckExcelValue(sender, CTAFIN));
		}

		public void Text109__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = this.Text109.TextFormat.Format(CheckExcelValue(sender, UNIDADINI));
		}

		public void Text110__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = this.Text110.TextFormat.Format(CheckExcelValue(sender, UNIDADFIN));
		}

		public void Text111__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "al";
		}

		public void Text112__GetValue(object sender, StiGetValueEventArgs e)
		{
			// The true flag is passed for displayed values, while the tag builders further down
			// pass false for the same kind of conversion.
			e.Value = ToString(sender, sp_Registro_Sel.nombre_fantasia, true);
		}

		public void Text113__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Today is the date when the report is rendered, not a date from the parameters.
			e.Value = this.Text113.TextFormat.Format(CheckExcelValue(sender, Today));
		}

		public void Text114__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Fecha";
		}

		public void Text115__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Cuentas";
		}

		public void Text116__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "al";
		}

		public void Text117__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "al";
		}

		public void Text118__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = ":";
		}

		public void Text119__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = ":";
		}

		public void Text120__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Desde unidad";
		}

		public void Text121__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Time of rendering, formatted by Text121's own TextFormat.
			e.Value = this.Text121.TextFormat.Format(CheckExcelValue(sender, Time));
		}

		public void Text122__GetValue(object sender, StiGetValueEventArgs e)
		{
			// The "#%#" prefix with StoreToPrinted postpones the text; the engine calls
			// Text122_GetValue_End after layout, when the total page count is known, for example
			// to print page 2 of 5.
			e.Value = "#%#{PageNofM}";
			e.StoreToPrinted = true;
		}

		public string Text122_GetValue_End(StiComponent sender)
		{
			// Runs only after all pages exist, which is why PageNofM can include the final total
			// here.
			return ToString(sender, PageNofM, true);
		}

		/// <summary>
		/// Outermost grouping key: analysis code. GroupHeaderBand5 (business unit) and
		/// GroupHeaderBand6 (account) nest inside it. The groups order the rows by analisis, then
		/// uni_negocio, then cuenta before DataBand2's own sort by date, so each prints once.
		/// </summary>
		public void GroupHeaderBand7__GetValue(object sender, StiValueEventArgs e)
		{
			e.Value = sp_conAnalisisUnidad.analisis;
		}

		public void Text157__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Builds the analysis group caption from the code and its description; a null
			// description adds nothing to the concatenation, so the caption still ends with " - ".
			string text = "ANÁLISIS DESC:" + sp_conAnalisisUnidad.analisis + " - " + sp_conAnalisisUnidad.DescripAnalisis;
			e.Value = this.Text157.TextFormat.Format(CheckExcelValue(sender, text));
		}

		public void GroupHeaderBand5__GetBookmark(object sender, StiValueEventArgs e)
		{
			// Bookmark text for each business-unit group, combining the unit code and its name so
			// the navigation tree shows both.
			e.Value = ToString(sp_conAnalisisUnidad.uni_negocio) + " - " + ToString(sp_conAnalisisUnidad.UnidadNegocio);
		}

		public void GroupHeaderBand5__GetValue(object sender, StiValueEventArgs e)
		{
			// A new business-unit group starts whenever uni_negocio differs from the previous
			// row's value within the current analysis group.
			e.Value = sp_conAnalisisUnidad.uni_negocio;
		}

		public void Text123__GetValue(object sender, StiGetValueEventArgs e)
		{
			string text = "UNIDAD DE NEGOCIO:" + sp_conAnalisisUnidad.uni_negocio + " - " + sp_conAnalisisUnidad.UnidadNegocio;
			// Caption for the business-unit group, formatted through Text123's TextFormat like the
			// other formatted fields.
			e.Value = this.Text123.TextFormat.Format(CheckExcelValue(sender, text));
		}

		public void GroupHeaderBand6__GetBookmark(object sender, StiValueEventArgs e)
		{
			// Bookmark text for each account group, nested under the business-unit bookmark.
			e.Value = ToString(sp_conAnalisisUnidad.cuenta) + " - " + ToString(sp_conAnalisisUnidad.NombreCuenta);
		}

		public void GroupHeaderBand6__GetValue(object sender, StiValueEventArgs e)
		{
			// Account key; a new account group starts when cuenta changes between consecutive
			// rows.
			e.Value = sp_conAnalisisUnidad.cuenta;
		}

		public void Text133__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Uses two spaces around the dash, unlike the single-spaced unit and analysis
			// captions.
			e.Value = this.Text133.TextFormat.Format(CheckExcelValue(sender, "CUENTA: " + sp_conAnalisisUnidad.cuenta + "  -  " + sp_conAnalisisUnidad.NombreCuenta));
		}

		public void Text124__GetValue(object sender, StiGetValueEventArgs e)
		{
			// The following handlers return fixed column captions; the trailing \r\n on some of
			// them adds a line break after the caption text.
			e.Value = "N°";
		}

		public void Text125__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Fecha\r\n";
		}

		public void Text126__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Tipo";
		}

		public void Text127__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Debe";
		}

		public void Text128__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Glosa";
		}

		public void Text129__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Haber";
		}

		public void Text130__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "#\r\n";
		}

		public void Text131__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Saldo";
		}

		public void Text132__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = "Cuenta\r\n";
		}

		public void Text134__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Movement date of the current row, formatted by Text134's TextFormat.
			e.Value = this.Text134.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisUnidad.fecha));
		}

		public void Text135__GetTag(object sender, StiValueEventArgs e)
		{
			// Builds the interaction tag from tipo, numero, linea and fecha joined by " @ ". For
			// tipo "T", numero 15 and linea 2 the tag begins "T @ 15 @ 2 @ " followed by the date,
			// so whatever reads it must split on " @ " in this same order.
			e.Value = ToString(sender, sp_conAnalisisUnidad.tipo, false) + " @ " +
				ToString(sender, sp_conAnalisisUnidad.numero, false) + " @ " +
				ToString(sender, sp_conAnalisisUnidad.linea, false) + " @ " +
				ToString(sender, sp_conAnalisisUnidad.fecha, false);
		}

		public void Text135__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = ToString(sender, sp_conAnalisisUnidad.numero, true);
		}

		public void Text136__GetTag(object sender, StiValueEventArgs e)
		{
			// Same tag as Text135__GetTag, so the voucher-type cell and the number cell identify
			// the same voucher line.
			e.Value = ToString(sender, sp_conAnalisisUnidad.tipo, false) + " @ " +
				ToString(sender, sp_conAnalisisUnidad.numero, false) + " @ " +
				ToString(sender, sp_conAnalisisUnidad.linea, false) + " @ " +
				ToString(sender, sp_conAnalisisUnidad.fecha, false);
		}

		public void Text136__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Shows the voucher type description while the tag carries the tipo code.
			e.Value = ToString(sender, sp_conAnalisisUnidad.TipoComprobante, true);
		}

		public void Text137__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = ToString(sender, sp_conAnalisisUnidad.glosa_linea, true);
		}

		public void Text138__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Debit amount of the row; the number format comes from Text138's TextFormat.
			e.Value = this.Text138.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisUnidad.debe));
		}

		public void Text139__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = this.Text139.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisUnidad.haber));
		}

		public void Text140__GetValue(object sender, StiGetValueEventArgs e)
		{
			e.Value = ToString(sender, sp_conAnalisisUnidad.linea, true);
		}

		public void Text141__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Per-row balance computed as credit minus debit, not a running total: debe 100 and
			// haber 30 give -70, so a debit-heavy row prints negative.
			e.Value = this.Text141.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisUnidad.haber - sp_conAnalisisUnidad.debe));
		}

		public void Text142__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Account code repeated on every detail row.
			e.Value = ToString(sender, sp_conAnalisisUnidad.cuenta, true);
		}

		public void Text144__GetValue(object sender, StiGetValueEventArgs e)
		{
			// The sum is deferred with "#%#" and StoreToPrinted, so the subtotal is filled in only
			// after the whole account group has been rendered. Text144_Sum is reset in
			// GroupHeaderBand6__BeginRender, so it totals one account, whatever group is named here.
			e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisUnidad.debe)}";
			e.StoreToPrinted = true;
		}

		public string Text144_GetValue_End(StiComponent sender)
		{
			// The aggregate result comes back untyped; ChangeType converts it to decimal before
			// CheckExcelValue and Text144's TextFormat are applied.
			return this.Text144.TextFormat.Format(CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text144_Sum.GetValue(), typeof(decimal), true)))));
		}

		public void Text145__GetValue(object sender, StiGetValueEventArgs e)
		{
			// Credit subtotal for the account group, deferred the same way as the debit
			// subtotal in Text144.
			e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisUnidad.haber)}";
			e.StoreToPrinted = true;
		}

		public string Text145_GetValue_End(StiComponent sender)
		{
			// Same conversion and formatting as the debit subtotal, using Text145_Sum and
			// Text145's TextFormat.
			return this.Text145.TextFormat.Format(CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text145_Sum.GetValue(), typeof(decimal), true)))));
		}
		#endregion Events
		#endregion StiReport Designer generated code - do not modify
	}
}
