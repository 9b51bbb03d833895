/*
 * Builds the Stimulsoft report that lists ledger movements from sp_conAnalisisUnidad, grouped
 * first by analisis and then by cuenta, with per-row, per-group and whole-report debit, credit and
 * balance figures. The public fields hold the run parameters read by the header handlers, along
 * with every band, text box, sum service and data source of the PorAnalisis, PorUnidad and
 * PorCuenta pages. Each __GetValue handler fills one PorAnalisis text box from a literal, a
 * parameter or the current data row. Totals use two steps: __GetValue stores a "#%#{...}"
 * placeholder with StoreToPrinted set, and the matching _GetValue_End method later computes the
 * real value from the sum services. PorAnalisis_Conditions hides its sender unless Condicion
 * equals 3.
 */
using System;

namespace Reports
{
	public partial class Informe : Stimulsoft.Report.StiReport
	{		
		/// <summary>
		/// Report parameters for the date range. The header prints FECINI through Text92 and FECFIN
		/// through Text93, each with that box's own TextFormat.
		/// </summary>
		public System.DateTime FECINI;
		public System.DateTime FECFIN;
		/// <summary>
		/// Account range bounds, printed by Text94 and Text95 as plain strings with no parsing.
		/// </summary>
		public string CTAINI;
		public string CTAFIN;
		/// <summary>
		/// Business-unit range bounds, printed by Text96 and Text97 through their TextFormat.
		/// </summary>
		public int UNIDADINI;
		public int UNIDADFIN;
		public string RutEmpresa;
		/// <summary>
		/// Read only by PorAnalisis_Conditions, where 3 is the single value that keeps the sender
		/// visible and any other value disables it.
		/// </summary>
		public int Condicion;
		public bool SoloSaldo;
		/// <summary>
		/// Root page of the analysis layout whose text boxes get their values from the handlers
		/// below, and which keeps its own page header, footer, group bands and watermark.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage PorAnalisis;
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand3;
		public Stimulsoft.Report.Components.StiText Text91;
		public Stimulsoft.Report.Components.StiText Text92;
		public Stimulsoft.Report.Components.StiText Text93;
		public Stimulsoft.Report.Components.StiText Text94;
		public Stimulsoft.Report.Components.StiText Text95;
		public Stimulsoft.Report.Components.StiText Text96;
		public Stimulsoft.Report.Components.StiText Text97;
		public Stimulsoft.Report.Components.StiText Text98;
		public Stimulsoft.Report.Components.StiText Text99;
		public Stimulsoft.Report.Components.StiText Text100;
		public Stimulsoft.Report.Components.StiText Text101;
		public Stimulsoft.Report.Components.StiText Text102;
		public Stimulsoft.Report.Components.StiText Text103;
		public Stimulsoft.Report.Components.StiText Text104;
		public Stimulsoft.Report.Components.StiText Text105;
		public Stimulsoft.Report.Components.StiText Text106;
		public Stimulsoft.Report.Components.StiText Text107;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand3;
		public Stimulsoft.Report.Components.StiText Text110;
		public Stimulsoft.Report.Components.StiText Text111;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand5;
		public Stimulsoft.Report.Components.StiText Text112;
		public Stimulsoft.Report.Components.StiHeaderBand HeaderBand3;
		public Stimulsoft.Report.Components.StiText Text113;
		public Stimulsoft.Report.Components.StiText Text114;
		public Stimulsoft.Report.Components.StiText Text115;
		public Stimulsoft.Report.Components.StiText Text116;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand6;
		public Stimulsoft.Report.Components.StiText Text117;
		/// <summary>
		/// Two aggregators combined in Text117_GetValue_End, which subtracts the second from the
		/// first to match the haber minus debe placeholder.
		/// </summary>
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text117_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text117_Sum2;
		public Stimulsoft.Report.Components.StiText Text118;
		public Stimulsoft.Report.Components.StiText Text119;
		/// <summary>
		/// Single-column aggregators read by Text119_GetValue_End and Text120_GetValue_End, scoped
		/// by their placeholders to the GroupHeaderBand5 group.
		/// </summary>
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text119_Sum;
		public Stimulsoft.Report.Components.StiText Text120;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text120_Sum;
		public Stimulsoft.Report.Components.StiDataBand DataBand2;
		public Stimulsoft.Report.Components.StiText Text121;
		public Stimulsoft.Report.Components.StiText Text122;
		public Stimulsoft.Report.Components.StiText Text123;
		public Stimulsoft.Report.Components.StiText Text124;
		/// <summary>
		/// Interaction attached to Text124, whose tag is built by Text124__GetTag from the row's
		/// voucher fields.
		/// </summary>
		public Stimulsoft.Report.Components.StiInteraction Text124_Interaction;
		public Stimulsoft.Report.Components.StiText Text125;
		public Stimulsoft.Report.Components.StiText Text126;
		public Stimulsoft.Report.Components.StiText Text127;
		public Stimulsoft.Report.Components.StiText Text128;
		public Stimulsoft.Report.Components.StiText Text129;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand6;
		public Stimulsoft.Report.Components.StiText Text130;
		public Stimulsoft.Report.Components.StiText Text131;
		/// <summary>
		/// Pair used by Text131_GetValue_End in the same first-minus-second order as the Text117
		/// pair.
		/// </summary>
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text131_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text131_Sum2;
		public Stimulsoft.Report.Components.StiText Text132;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text132_Sum;
		public Stimulsoft.Report.Components.StiText Text133;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text133_Sum;
		public Stimulsoft.Report.Components.StiText Text134;
		public Stimulsoft.Report.Components.StiText Text135;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand5;
		public Stimulsoft.Report.Components.StiFooterBand FooterBand3;
		public Stimulsoft.Report.Components.StiText Text136;
		public Stimulsoft.Report.Components.StiText Text137;
		/// <summary>
		/// Sum services for the report-wide footer, read by Text137_GetValue_End for the credit
		/// total.
		/// </summary>
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text137_Sum;
		public Stimulsoft.Report.Components.StiText Text138;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text138_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text138_Sum2;
		public Stimulsoft.Report.Components.StiText Text139;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text139_Sum;

		public Stimulsoft.Report.Components.StiWatermark PorAnalisis_Watermark;
		/// <summary>
		/// Root page of a second layout built on the sp_conAnalisisUnidad columns; its data band is
		/// named Datasp_conAnalisisCtaCte and it has its own watermark and totals.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage PorUnidad;
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;
		public Stimulsoft.Report.Components.StiText Text1;
		public Stimulsoft.Report.Components.StiText Text4;
		public Stimulsoft.Report.Components.StiText Text5;
		public Stimulsoft.Report.Components.StiText Text6;
		public Stimulsoft.Report.Components.StiText Text7;
		public Stimulsoft.Report.Components.StiText Text22;
		public Stimulsoft.Report.Components.StiText Text23;
		public Stimulsoft.Report.Components.StiText Text27;
		public Stimulsoft.Report.Components.StiText Text35;
		public Stimulsoft.Report.Components.StiText Text36;
		public Stimulsoft.Report.Components.StiText Text37;
		public Stimulsoft.Report.Components.StiText Text73;
		public Stimulsoft.Report.Components.StiText Text82;
		public Stimulsoft.Report.Components.StiText Text83;
		public Stimulsoft.Report.Components.StiText Text108;
		public Stimulsoft.Report.Components.StiText Text109;
		public Stimulsoft.Report.Components.StiText Text2;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand2;
		public Stimulsoft.Report.Components.StiText Text49;
		public Stimulsoft.Report.Components.StiText Text50;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand1;
		public Stimulsoft.Report.Components.StiText Text26;
		public Stimulsoft.Report.Components.StiHeaderBand HeaderBand1;
		public Stimulsoft.Report.Components.StiText Text14;
		public Stimulsoft.Report.Components.StiText Text20;
		public Stimulsoft.Report.Components.StiText Text24;
		public Stimulsoft.Report.Components.StiText Text13;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand3;
		public Stimulsoft.Report.Components.StiText Text74;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text74_Sum2;
		public Stimulsoft.Report.Components.StiText Text9;
		public Stimulsoft.Report.Components.StiText Text71;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text71_Sum;
		public Stimulsoft.Report.Components.StiText Text72;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text72_Sum;
		public Stimulsoft.Report.Components.StiDataBand Datasp_conAnalisisCtaCte;
		public Stimulsoft.Report.Components.StiText Text21;
		public Stimulsoft.Report.Components.StiText Text25;
		public Stimulsoft.Report.Components.StiText Text52;
		public Stimulsoft.Report.Components.StiText Text54;
		public Stimulsoft.Report.Components.StiInteraction Text54_Interaction;
		public Stimulsoft.Report.Components.StiText Text75;
		public Stimulsoft.Report.Components.StiText Text80;
		public Stimulsoft.Report.Components.StiText Text81;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_debe;
		public Stimulsoft.Report.Components.StiText Datasp_conAnalisisCtaCte_haber;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand3;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand1;
		public Stimulsoft.Report.Components.StiText Text34;
		public Stimulsoft.Report.Components.StiText Text33;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text33_Sum2;
		public Stimulsoft.Report.Components.StiText Text31;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text31_Sum;
		public Stimulsoft.Report.Components.StiText Text32;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text32_Sum;
		public Stimulsoft.Report.Components.StiText Text3;
		public Stimulsoft.Report.Components.StiText Text19;
		public Stimulsoft.Report.Components.StiFooterBand FooterBand1;
		public Stimulsoft.Report.Components.StiText Text79;
		public Stimulsoft.Report.Components.StiText Text77;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text77_Sum;
		public Stimulsoft.Report.Components.StiText Text78;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text78_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text78_Sum2;
		public Stimulsoft.Report.Components.StiText Text76;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text76_Sum;

		public Stimulsoft.Report.Components.StiWatermark PorUnidad_Watermark;
		/// <summary>
		/// Root page of a third layout with the same band structure as PorUnidad: page header, two
		/// group headers, a data band, group footers and a report footer.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage PorCuenta;
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand2;
		public Stimulsoft.Report.Components.StiText Text8;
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
		public Stimulsoft.Report.Components.StiText Text88;
		public Stimulsoft.Report.Components.StiText Text89;
		public Stimulsoft.Report.Components.StiText Text90;
		public Stimulsoft.Report.Components.StiText Text17;
		public Stimulsoft.Report.Components.StiText Text18;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand1;
		public Stimulsoft.Report.Components.StiText Text15;
		public Stimulsoft.Report.Components.StiText Text48;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand2;
		public Stimulsoft.Report.Components.StiText Text47;
		public Stimulsoft.Report.Components.StiHeaderBand HeaderBand2;
		public Stimulsoft.Report.Components.StiText Text55;
		public Stimulsoft.Report.Components.StiText Text56;
		public Stimulsoft.Report.Components.StiText Text51;
		public Stimulsoft.Report.Components.StiText Text53;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand4;
		public Stimulsoft.Report.Components.StiText Text11;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text11_Sum;
		public Stimulsoft.Report.Components.StiText Text12;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text12_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text12_Sum2;
		public Stimulsoft.Report.Components.StiText Text16;
		public Stimulsoft.Report.Components.StiText Text10;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text10_Sum;
		public Stimulsoft.Report.Components.StiDataBand DataBand1;
		public Stimulsoft.Report.Components.StiText Text57;
		public Stimulsoft.Report.Components.StiText Text58;
		public Stimulsoft.Report.Components.StiInteraction Text58_Interaction;
		public Stimulsoft.Report.Components.StiText Text59;
		public Stimulsoft.Report.Components.StiText Text60;
		public Stimulsoft.Report.Components.StiText Text62;
		public Stimulsoft.Report.Components.StiText Text63;
		public Stimulsoft.Report.Components.StiText Text64;
		public Stimulsoft.Report.Components.StiText Text65;
		public Stimulsoft.Report.Components.StiText Text70;
		public Stimulsoft.Report.Components.StiText Text61;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand4;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand2;
		public Stimulsoft.Report.Components.StiText Text69;
		public Stimulsoft.Report.Components.StiText Text67;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text67_Sum;
		public Stimulsoft.Report.Components.StiText Text68;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text68_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text68_Sum2;
		public Stimulsoft.Report.Components.StiText Text66;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text66_Sum;
		public Stimulsoft.Report.Components.StiFooterBand FooterBand2;
		public Stimulsoft.Report.Components.StiText Text87;
		public Stimulsoft.Report.Components.StiText Text85;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text85_Sum;
		public Stimulsoft.Report.Components.StiText Text86;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text86_Sum1;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text86_Sum2;
		public Stimulsoft.Report.Components.StiText Text84;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text84_Sum;
		public Stimulsoft.Report.Components.StiWatermark PorCuenta_Watermark;
		/// <summary>
		/// Printer settings stored on the report next to the two data sources.
		/// </summary>
		public Stimulsoft.Report.Print.StiPrinterSettings Informe_PrinterSettings;
		/// <summary>
		/// Typed data sources: sp_Registro_Sel supplies the header's nombre_fantasia, and
		/// sp_conAnalisisUnidad supplies every detail row, group key and total.
		/// </summary>
		public Informe.sp_Registro_SelDataSource sp_Registro_Sel;
		public Informe.sp_conAnalisisUnidadDataSource sp_conAnalisisUnidad;
		public Informe()
		{
			// Runs before any handler, so every component field is set before the engine calls
			// back into this class.
			InitializeComponent();
		}
		#region Component Designer generated code
		
		/// <summary>
		/// Condition handler for a component that implements both IStiBrush and IStiBorder. The
		/// casts throw if the sender lacks either interface and Condicion is not 3.
		/// </summary>
		private void PorAnalisis_Conditions(object sender, System.EventArgs e)
		{
			// Example: with Condicion equal to 3 nothing changes and the component keeps its
			// designed look. With 1, 2 or any other value it loses its fill and borders and is
			// switched off.
			if ((Condicion != 3))
			{
			   ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);

			   ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
			   ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
			   ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}
		#endregion

		public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Análisis Adicional por U. Negocio";
		}

		public void Text92__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Parameter values go through CheckExcelValue and then the box's own TextFormat, so
			// the date pattern comes from the component and not from this code. Text93 to Text97
			// follow the same path.
			e.Value = Text92.TextFormat.Format(CheckExcelValue(sender, (this.FECINI)));
		}

		public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text93.TextFormat.Format(CheckExcelValue(sender, (this.FECFIN)));
		}

		public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text94.TextFormat.Format(CheckExcelValue(sender, (this.CTAINI)));
		}

		public void Text95__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text95.TextFormat.Format(CheckExcelValue(sender, (this.CTAFIN)));
		}

		public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text96.TextFormat.Format(CheckExcelValue(sender, (this.UNIDADINI)));
		}

		public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text97.TextFormat.Format(CheckExcelValue(sender, (this.UNIDADFIN)));
		}

		public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "al";
		}

		public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "al";
		}

		public void Text100__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "al";
		}

		public void Text101__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Reads nombre_fantasia from the current row of sp_Registro_Sel, so the header shows
			// whatever row that source is on when the page header renders.
			e.Value = ToString(sender, (this.sp_Registro_Sel.nombre_fantasia), true);
		}

		public void Text102__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Today is formatted by Text102's TextFormat, so a date-only format drops the time
			// part.
			e.Value = Text102.TextFormat.Format(CheckExcelValue(sender, (this.Today)));
		}

		public void Text103__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Fecha";
		}

		public void Text104__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Cuentas";
		}

		public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ":";
		}

		public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ":";
		}

		public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Desde unidad";
		}

		public void Text110__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Time is shown in the page footer through Text110's format, next to the page counter.
			e.Value = Text110.TextFormat.Format(CheckExcelValue(sender, (this.Time)));
		}

		public void Text111__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Page N of M can't be known while a page is being built, so a placeholder is stored
			// with StoreToPrinted. Text111_GetValue_End replaces it after rendering, when the
			// total page count exists.
			e.Value = "#%#{PageNofM}";
			e.StoreToPrinted = true;
		}
		public string Text111_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Called at the end of rendering to turn PageNofM into the final string for each
			// stored placeholder.
			return ToString(sender, this.PageNofM, true);
		}

		public void GroupHeaderBand5__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// The bookmark text joins uni_negocio and UnidadNegocio with " - ", while the group
			// itself is keyed on analisis, as the next handler shows.
			e.Value = ToString(this.sp_conAnalisisUnidad.uni_negocio) + " - " + ToString(this.sp_conAnalisisUnidad.UnidadNegocio);
		}

		public void GroupHeaderBand5__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// The group condition: consecutive rows with the same analisis value share one
			// GroupHeaderBand5 group, and a new group opens when the value changes.
			e.Value = this.sp_conAnalisisUnidad.analisis;
		}

		public void Text112__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Builds the group caption by plain concatenation, e.g. analisis "A1" and
			// DescripAnalisis "Ventas" give "ANALISIS DESC: A1 - Ventas".
			e.Value = Text112.TextFormat.Format(CheckExcelValue(sender, "ANALISIS DESC: " + this.sp_conAnalisisUnidad.analisis + " - " + this.sp_conAnalisisUnidad.DescripAnalisis));
		}

		public void Text113__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Haber";
		}

		public void Text114__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Saldo";
		}

		public void Text115__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// The trailing carriage return and line feed make the column label span a second line.
			e.Value = "Cuenta\r\n";
		}

		public void Text116__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Debe";
		}

		public void GroupHeaderBand6__GetBookmark(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Bookmark for the inner group, e.g. cuenta "1101" with NombreCuenta "Caja" gives
			// "1101 - Caja".
			e.Value = ToString(this.sp_conAnalisisUnidad.cuenta) + " - " + ToString(this.sp_conAnalisisUnidad.NombreCuenta);
		}

		public void GroupHeaderBand6__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Inner group key. Each run of rows with the same cuenta within an analisis group
			// becomes one GroupHeaderBand6 group.
			e.Value = this.sp_conAnalisisUnidad.cuenta;
		}

		public void Text117__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Stores a placeholder for the group balance, credits minus debits. The engine fills
			// it later through Text117_GetValue_End.
			e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
			e.StoreToPrinted = true;
		}
		public string Text117_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Each sum is converted to decimal before subtracting. Example: Sum1 = 1500 and Sum2 =
			// 1000 give 500, which is then formatted by Text117's TextFormat.
			return Text117.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text117_Sum1.GetValue(), typeof(decimal), true) - (decimal)Stimulsoft.Report.StiReport.ChangeType(Text117_Sum2.GetValue(), typeof(decimal), true)));
		}

		public void Text118__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text118.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisUnidad.cuenta + " - " + this.sp_conAnalisisUnidad.NombreCuenta));
		}

		public void Text119__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// The first argument GroupHeaderBand5 limits the debit sum to the current analisis
			// group rather than the whole report.
			e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisUnidad.debe)}";
			e.StoreToPrinted = true;
		}
		public string Text119_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Turns the finished debit sum into a decimal and formats it once the group's rows are
			// all counted.
			return Text119.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text119_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text120__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Same as Text119 but for the credit column, also scoped to GroupHeaderBand5.
			e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisUnidad.haber)}";
			e.StoreToPrinted = true;
		}
		public string Text120_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return Text120.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text120_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text121__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Per-row balance is haber minus debe, e.g. debe 250 and haber 0 give -250. A debit
			// row therefore shows as negative.
			e.Value = Text121.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisUnidad.haber - this.sp_conAnalisisUnidad.debe));
		}

		public void Text122__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Passing true to ToString asks the helper to handle the value for the sender, unlike
			// the false used for the tag below.
			e.Value = ToString(sender, (this.sp_conAnalisisUnidad.cuenta), true);
		}

		public void Text123__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Movement date, shown with Text123's own format.
			e.Value = Text123.TextFormat.Format(CheckExcelValue(sender, (this.sp_conAnalisisUnidad.fecha)));
		}

		public void Text124__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Joins four row fields with " @ " into one tag string. Example: tipo "T", numero 15,
			// linea 3 and a fecha give "T @ 15 @ 3 @ " followed by the date text. The separator
			// keeps the four values apart in one string.
			e.Value = ToString(sender, (this.sp_conAnalisisUnidad.tipo), false) + " @ " + ToString(sender, (this.sp_conAnalisisUnidad.numero), false) + " @ " + ToString(sender, (this.sp_conAnalisisUnidad.linea), false) + " @ " + ToString(sender, (this.sp_conAnalisisUnidad.fecha), false);
		}

		public void Text124__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Displays only the voucher number. The full key of tipo, number, line and date lives
			// in the tag set above.
			e.Value = ToString(sender, (this.sp_conAnalisisUnidad.numero), true);
		}

		public void Text125__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ToString(sender, (this.sp_conAnalisisUnidad.TipoComprobante), true);
		}

		public void Text126__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ToString(sender, (this.sp_conAnalisisUnidad.glosa_linea), true);
		}

		public void Text127__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ToString(sender, (this.sp_conAnalisisUnidad.linea), true);
		}

		public void Text128__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Debit and credit columns for the row, each formatted by its own text box. Their
			// totals come from the sum services, not from these strings.
			e.Value = Text128.TextFormat.Format(CheckExcelValue(sender, (this.sp_conAnalisisUnidad.debe)));
		}

		public void Text129__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text129.TextFormat.Format(CheckExcelValue(sender, (this.sp_conAnalisisUnidad.haber)));
		}

		public void Text131__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Same deferred credits-minus-debits placeholder as Text117, resolved by
			// Text131_GetValue_End with its own pair of sum services.
			e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
			e.StoreToPrinted = true;
		}
		public string Text131_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Example: Sum1 = 800 and Sum2 = 1200 give -400, so a group with more debits than
			// credits prints a negative balance.
			return Text131.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text131_Sum1.GetValue(), typeof(decimal), true) - (decimal)Stimulsoft.Report.StiReport.ChangeType(Text131_Sum2.GetValue(), typeof(decimal), true)));
		}

		public void Text132__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Debit total scoped to GroupHeaderBand6, i.e. to the current account inside the
			// current analisis group.
			e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisUnidad.debe)}";
			e.StoreToPrinted = true;
		}
		public string Text132_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Converts and formats the per-account debit total once that account group has closed.
			return Text132.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text132_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text133__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Credit counterpart of Text132, with the same GroupHeaderBand6 scope.
			e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisUnidad.haber)}";
			e.StoreToPrinted = true;
		}
		public string Text133_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return Text133.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text133_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text134__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Prints UnidadNegocio from the current row, so its value is that of whichever row the
			// engine is on when the box renders.
			e.Value = Text134.TextFormat.Format(CheckExcelValue(sender, (this.sp_conAnalisisUnidad.UnidadNegocio)));
		}

		public void Text135__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = Text135.TextFormat.Format(CheckExcelValue(sender, ("Total")));
		}

		public void Text136__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Literal label for the report footer, passed through CheckExcelValue and TextFormat
			// like the data values. The trailing space is kept as written.
			e.Value = Text136.TextFormat.Format(CheckExcelValue(sender, ("TOTAL INFORME ")));
		}

		public void Text137__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Sum with no band argument, so the credit total is not tied to either group band.
			e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)}";
			e.StoreToPrinted = true;
		}
		public string Text137_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Resolves the report-wide credit total after rendering, converted to decimal and
			// formatted by Text137.
			return Text137.TextFormat.Format(CheckExcelValue(sender, (decimal)Stimulsoft.Report.StiReport.ChangeType(Text137_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text138__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Stores the report-level balance placeholder, haber minus debe, with StoreToPrinted
			// so it is filled only after all rows are read.
			e.Value = "#%#{Sum(sp_conAnalisisUnidad.haber)-Sum(sp_conAnalisisUnidad.debe)}";
			e.StoreToPrinted = true;
		}
	}
}
