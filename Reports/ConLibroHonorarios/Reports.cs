/*
 * Builds a two-page Stimulsoft report titled "Libro de Honorarios" from the rows of
 * sp_conLibro_Honorarios, grouped by periodo, mes and tipo, with gross, withholding and net
 * amounts per row. The engine calls each __GetValue handler to fill a text component, and headers
 * read report variables such as mes, periodo, FECINI and identificadorEmp directly. Each subtotal,
 * grand total and page-number text first returns a "#%#{...}" placeholder with StoreToPrinted set.
 * For the totals, a band's BeginRender clears the matching accumulator, its Rendering handler adds
 * amounts with CalcItem, and its EndRender rebinds the text through SetText to a _GetValue_End
 * method that formats the final value. Page numbers are rebound the same way in
 * ReportWordsToEnd__EndRender. The second page, Resumen, repeats the grouping by tipo to print a
 * summary table with its own set of sums.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Diagnostics;
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Base.Localization;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Events;
using Stimulsoft.Report.Components;
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// The handlers below read the component, accumulator and data source fields, so
        /// InitializeComponent must run before rendering; until then those reference fields hold
        /// null.
        /// </summary>
        public Report()
        {
            InitializeComponent();
        }
        
        #region StiReport Designer generated code - do not modify
		#region Report Fields
		public string periodo;
		public Int64 mes;
		public string rut;
		public int UnidadIni;
		/// <summary>
		/// FECINI and FECFIN are printed on the summary page by Text17 and Text18, each through its
		/// own TextFormat.
		/// </summary>
		public System.DateTime FECINI;
		public System.DateTime FECFIN;
		public int Sucursales;
		public int UnidadFin;
		public string RutEmpresa;
		public int Coddoc;
		/// <summary>
		/// Printed as-is in the column header row by Text28.
		/// </summary>
		public string identificadorEmp;
		/// <summary>
		/// Main listing page: page header and footer, the periodo, mes and tipo group bands, the
		/// row band and the total footers.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage Principal;
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand1;
		public Stimulsoft.Report.Components.StiText Text5;
		public Stimulsoft.Report.Components.StiText Text23;
		public Stimulsoft.Report.Components.StiText Text1;
		public Stimulsoft.Report.Components.StiText Text6;
		public Stimulsoft.Report.Components.StiText Text47;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand1;
		public Stimulsoft.Report.Components.StiText Text36;
		public Stimulsoft.Report.Components.StiText Text26;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand3;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand4;
		public Stimulsoft.Report.Components.StiText Text34;
		public Stimulsoft.Report.Components.StiText Text35;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand1;
		public Stimulsoft.Report.Components.StiHeaderBand HeaderBand1;
		public Stimulsoft.Report.Components.StiText Text11;
		public Stimulsoft.Report.Components.StiText Text4;
		public Stimulsoft.Report.Components.StiText Text7;
		public Stimulsoft.Report.Components.StiText Text2;
		public Stimulsoft.Report.Components.StiText Text3;
		public Stimulsoft.Report.Components.StiText Text8;
		public Stimulsoft.Report.Components.StiText Text28;
		public Stimulsoft.Report.Components.StiText Text48;
		/// <summary>
		/// Row band whose scope defines the grand totals Text27, Text49 and Text50; its BeginRender
		/// clears them, its Rendering adds each row, and its EndRender rebinds their texts.
		/// </summary>
		public Stimulsoft.Report.Components.StiDataBand Datasp_venLibro_Venta;
		public Stimulsoft.Report.Components.StiText Text10;
		public Stimulsoft.Report.Components.StiText Text24;
		public Stimulsoft.Report.Components.StiText Text25;
		public Stimulsoft.Report.Components.StiText Text29;
		public Stimulsoft.Report.Components.StiText Text30;
		public Stimulsoft.Report.Components.StiText Text13;
		public Stimulsoft.Report.Components.StiText Text31;
		public Stimulsoft.Report.Components.StiText Text33;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand1;
		public Stimulsoft.Report.Components.StiText Text79;
		public Stimulsoft.Report.Components.StiText Text41;
		/// <summary>
		/// Each TextNN_Sum decimal accumulator belongs to the text with the same number: Init
		/// clears it, CalcItem adds one value, and GetValue returns the result read by that text's
		/// _GetValue_End method.
		/// </summary>
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text41_Sum;
		public Stimulsoft.Report.Components.StiText Text40;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text40_Sum;
		public Stimulsoft.Report.Components.StiText Text42;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text42_Sum;
		public Stimulsoft.Report.Components.StiFooterBand FooterBand1;
		public Stimulsoft.Report.Components.StiText Text22;
		public Stimulsoft.Report.Components.StiText Text27;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text27_Sum;
		public Stimulsoft.Report.Components.StiText Text49;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text49_Sum;
		public Stimulsoft.Report.Components.StiText Text50;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text50_Sum;
		public Stimulsoft.Report.Components.StiWatermark Principal_Watermark;
		/// <summary>
		/// Second page headed " CUADRO DE RESUMEN ", which groups the same rows again by tipo
		/// through GroupHeaderBand2.
		/// </summary>
		public Stimulsoft.Report.Components.StiPage Resumen;
		public Stimulsoft.Report.Components.StiPageHeaderBand PageHeaderBand2;
		public Stimulsoft.Report.Components.StiText Text32;
		public Stimulsoft.Report.Components.StiText Text60;
		public Stimulsoft.Report.Components.StiText Text61;
		public Stimulsoft.Report.Components.StiText Text21;
		public Stimulsoft.Report.Components.StiText Text46;
		public Stimulsoft.Report.Components.StiText Text15;
		public Stimulsoft.Report.Components.StiText Text14;
		public Stimulsoft.Report.Components.StiText Text16;
		public Stimulsoft.Report.Components.StiText Text17;
		public Stimulsoft.Report.Components.StiText Text18;
		public Stimulsoft.Report.Components.StiText Text20;
		public Stimulsoft.Report.Components.StiText Text37;
		public Stimulsoft.Report.Components.StiText Text38;
		public Stimulsoft.Report.Components.StiText Text39;
		public Stimulsoft.Report.Components.StiPageFooterBand PageFooterBand2;
		public Stimulsoft.Report.Components.StiText Text9;
		public Stimulsoft.Report.Components.StiText Text12;
		public Stimulsoft.Report.Components.StiGroupHeaderBand GroupHeaderBand2;
		public Stimulsoft.Report.Components.StiText Text43;
		/// <summary>
		/// Summary-page sums per tipo; unlike the main-page sums they receive CalcItem calls from
		/// both GroupHeaderBand1__Rendering and GroupHeaderBand2__Rendering.
		/// </summary>
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text43_Sum;
		public Stimulsoft.Report.Components.StiText Text44;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text44_Sum;
		public Stimulsoft.Report.Components.StiText Text45;
		public Stimulsoft.Report.Dictionary.StiSumDecimalFunctionService Text45_Sum;
		public Stimulsoft.Report.Components.StiDataBand DataBand1;
		public Stimulsoft.Report.Components.StiGroupFooterBand GroupFooterBand2;
		public Stimulsoft.Report.Components.StiFooterBand FooterBand2;
		public Stimulsoft.Report.Components.StiWatermark Resumen_Watermark;
		public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;
		/// <summary>
		/// sp_Registro_Sel supplies nombre_fantasia for both page headers, and DatosUnidadIni
		/// supplies descripcion for the business-unit line.
		/// </summary>
		public Report.sp_Registro_SelDataSource sp_Registro_Sel;
		public Report.DatosUnidadIniDataSource DatosUnidadIni;
		public Report.DatosUnidadFinDataSource DatosUnidadFin;
		public Report.venUnidadDataSource venUnidad;
		/// <summary>
		/// Row source for both pages: periodo, mes and tipo drive the groups, and monto_total,
		/// monto_retencion and monto_liquido are printed and summed.
		/// </summary>
		public Report.sp_conLibro_HonorariosDataSource sp_conLibro_Honorarios;
		public Report.periodosDataSource periodos;
		public Report.mesesDataSource meses;
		#endregion

		#region Event Handling Methods
		public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Libro de Honorarios\r\n";
		}

		public void Text23__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ("Mes : " + this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(((this.mes == 0)), "TODOS", ((this.mes == 1)), "ENERO", ((this.mes == 2)), "FEBRERO", ((this.mes == 3)), "MARZO", ((this.mes == 4)), "ABRIL", ((this.mes == 5)), "MAYO", ((this.mes == 6)), "JUNIO", ((this.mes == 7)), "JULIO", ((this.mes == 8)), "AGOSTO", ((this.mes == 9)), "SEPTIEMBRE", ((this.mes == 10)), "OCTUBRE", ((this.mes == 11)), "NOVIEMBRE", ((this.mes == 12)), "DICIEMBRE"), true));
		}

		public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Reads nombre_fantasia from the current row of sp_Registro_Sel.
			e.Value = this.ToString(sender,this.sp_Registro_Sel.nombre_fantasia, true);
		}

		public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = ("Periodo : " + this.ToString(sender,this.IIF(periodo == "0","TODOS",periodo), true));
		}

		public void Text47__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// The prefix and DatosUnidadIni.descripcion are joined first, and the whole string
			// then passes through CheckExcelValue and Text47's TextFormat.
			e.Value = this.Text47.TextFormat.Format(this.CheckExcelValue(sender, ("Unidad Negocio : " + this.DatosUnidadIni.descripcion)));
		}

		public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Footer time taken from the report's Time property and formatted by Text36's
			// TextFormat.
			e.Value = this.Text36.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
		}

		public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Page N of M is unknown while pages are still being built, so this writes a
			// placeholder, and StoreToPrinted keeps the printed copy so
			// ReportWordsToEnd__EndRender can later attach Text26_GetValue_End.
			e.Value = "#%#{PageNofM}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода общего количества страниц. Вызывается один раз для получения общего количества страниц запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text26_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// PageNofM is read only when this runs after rendering, when the total page count is
			// settled.
			return this.ToString(sender,this.PageNofM, true);
		}

		public void GroupHeaderBand3__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Group condition: a new periodo group starts whenever this value differs from the
			// previous row's value.
			e.Value = this.sp_conLibro_Honorarios.periodo;
		}

		public void GroupHeaderBand4__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Group condition on the row's mes; Text34 turns the same field into a month name.
			e.Value = this.sp_conLibro_Honorarios.mes;
		}

		public void Text34__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Unlike Text23, which reads the report variable, this reads mes from the current row,
			// so a row with mes = 7 prints "JULIO".
			e.Value = this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(((this.sp_conLibro_Honorarios.mes == 0)), "TODOS", ((this.sp_conLibro_Honorarios.mes == 1)), "ENERO", ((this.sp_conLibro_Honorarios.mes == 2)), "FEBRERO", ((this.sp_conLibro_Honorarios.mes == 3)), "MARZO", ((this.sp_conLibro_Honorarios.mes == 4)), "ABRIL", ((this.sp_conLibro_Honorarios.mes == 5)), "MAYO", ((this.sp_conLibro_Honorarios.mes == 6)), "JUNIO", ((this.sp_conLibro_Honorarios.mes == 7)), "JULIO", ((this.sp_conLibro_Honorarios.mes == 8)), "AGOSTO", ((this.sp_conLibro_Honorarios.mes == 9)), "SEPTIEMBRE", ((this.sp_conLibro_Honorarios.mes == 10)), "OCTUBRE", ((this.sp_conLibro_Honorarios.mes == 11)), "NOVIEMBRE", ((this.sp_conLibro_Honorarios.mes == 12)), "DICIEMBRE"), true);
		}

		public void Text35__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Prints the current row's periodo as text.
			e.Value = this.ToString(sender,this.sp_conLibro_Honorarios.periodo, true);
		}

		public void GroupHeaderBand1__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Group condition on tipo; the Text41, Text40 and Text42 subtotals are scoped to this
			// band and reset each time it begins.
			e.Value = this.sp_conLibro_Honorarios.tipo;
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
			// The trailing line break gives this header cell a second, empty line; Text5 and
			// Text48 do the same.
			e.Value = "N° Doc\r\n";
		}

		public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Bruto";
		}

		public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Retención";
		}

		public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Líquido";
		}

		public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Prints the identificadorEmp report variable as the header of one column.
			e.Value = this.ToString(sender,this.identificadorEmp, true);
		}

		public void Text48__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Tipo Boleta\r\n";
		}

		public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Document number of the current row.
			e.Value = this.ToString(sender,this.sp_conLibro_Honorarios.numero, true);
		}

		public void Text24__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Receipt date of the current row, passed through CheckExcelValue and then formatted
			// by Text24's TextFormat.
			e.Value = this.Text24.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Honorarios.fecha_ing));
		}

		public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = this.ToString(sender,this.sp_conLibro_Honorarios.nomcte, true);
		}

		public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Prints the rut field of the current row, not the rut report variable.
			e.Value = this.ToString(sender,this.sp_conLibro_Honorarios.rut, true);
		}

		public void Text30__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Maps tipo 1 to "MANUAL" and 2 to "ELECTRONICA"; the same field is the group
			// condition of GroupHeaderBand1 and GroupHeaderBand2.
			e.Value = this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch(((this.sp_conLibro_Honorarios.tipo == 1)), "MANUAL", ((this.sp_conLibro_Honorarios.tipo == 2)), "ELECTRONICA"), true);
		}

		public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// The three amount columns each format one row field: monto_total under Bruto,
			// monto_retencion under Retención and monto_liquido under Líquido.
			e.Value = this.Text13.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Honorarios.monto_total));
		}

		public void Text31__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = this.Text31.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Honorarios.monto_retencion));
		}

		public void Text33__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = this.Text33.TextFormat.Format(this.CheckExcelValue(sender, this.sp_conLibro_Honorarios.monto_liquido));
		}

		public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Total Documento:";
		}

		public void Text41__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// The placeholder holds a Sum expression scoped to GroupHeaderBand1; the printed value
			// comes from Text41_Sum through Text41_GetValue_End once GroupHeaderBand1__EndRender
			// rebinds the text.
			e.Value = "#%#{Sum(GroupHeaderBand1,sp_conLibro_Honorarios.monto_total)}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода агрегатных функций. Вызывается один раз для получения окончательного результата агрегатной функции запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text41_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// ChangeType converts the accumulator's result to decimal before the cast, then
			// CheckExcelValue and Text41's TextFormat produce the text; a tipo group with
			// monto_total values 100000 and 50000 prints 150000 in that format.
			return this.Text41.TextFormat.Format(this.CheckExcelValue(sender, (decimal)ChangeType(this.Text41_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Withholding subtotal per tipo, filled later by Text40_GetValue_End from Text40_Sum.
			e.Value = "#%#{Sum(GroupHeaderBand1,sp_conLibro_Honorarios.monto_retencion)}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода агрегатных функций. Вызывается один раз для получения окончательного результата агрегатной функции запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text40_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return this.Text40.TextFormat.Format(this.CheckExcelValue(sender, (decimal)ChangeType(this.Text40_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Net subtotal per tipo, filled later by Text42_GetValue_End from Text42_Sum.
			e.Value = "#%#{Sum(GroupHeaderBand1,sp_conLibro_Honorarios.monto_liquido)}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода агрегатных функций. Вызывается один раз для получения окончательного результата агрегатной функции запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text42_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return this.Text42.TextFormat.Format(this.CheckExcelValue(sender, (decimal)ChangeType(this.Text42_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text22__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Total General:";
		}

		public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Scoped to the whole row band, so this is the grand total over all groups; MANUAL
			// rows summing 150000 and ELECTRONICA rows summing 80000 give 230000.
			e.Value = "#%#{Sum(Datasp_venLibro_Venta,sp_conLibro_Honorarios.monto_total)}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода агрегатных функций. Вызывается один раз для получения окончательного результата агрегатной функции запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text27_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Same decimal conversion and formatting as the subtotals, applied to the grand-total
			// accumulator.
			return this.Text27.TextFormat.Format(this.CheckExcelValue(sender, (decimal)ChangeType(this.Text27_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text49__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Grand total of withholding, filled later by Text49_GetValue_End from Text49_Sum.
			e.Value = "#%#{Sum(Datasp_venLibro_Venta,sp_conLibro_Honorarios.monto_retencion)}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода агрегатных функций. Вызывается один раз для получения окончательного результата агрегатной функции запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text49_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return this.Text49.TextFormat.Format(this.CheckExcelValue(sender, (decimal)ChangeType(this.Text49_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text50__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Grand total of net amounts, filled later by Text50_GetValue_End from Text50_Sum.
			e.Value = "#%#{Sum(Datasp_venLibro_Venta,sp_conLibro_Honorarios.monto_liquido)}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода агрегатных функций. Вызывается один раз для получения окончательного результата агрегатной функции запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text50_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return this.Text50.TextFormat.Format(this.CheckExcelValue(sender, (decimal)ChangeType(this.Text50_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text32__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Libro de Ventas\r\n";
		}

		public void Text60__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Same company name as Text1, repeated in the summary page header.
			e.Value = this.ToString(sender,this.sp_Registro_Sel.nombre_fantasia, true);
		}

		public void Text61__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Today is the report's current date, formatted by Text61's TextFormat.
			e.Value = this.Text61.TextFormat.Format(this.CheckExcelValue(sender, this.Today));
		}

		public void Text21__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = " CUADRO DE RESUMEN ";
		}

		public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Cant. Doc.";
		}

		public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "      Descripcion Documento";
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
			// Start of the date range from the FECINI report variable; Text18 prints FECFIN the
			// same way.
			e.Value = this.Text17.TextFormat.Format(this.CheckExcelValue(sender, this.FECINI));
		}

		public void Text18__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = this.Text18.TextFormat.Format(this.CheckExcelValue(sender, this.FECFIN));
		}

		public void Text20__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Same business-unit label as Text47, built from DatosUnidadIni and formatted by
			// Text20's TextFormat.
			e.Value = this.Text20.TextFormat.Format(this.CheckExcelValue(sender, ("Unidad Negocio : " + this.DatosUnidadIni.descripcion)));
		}

		public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Exento";
		}

		public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Iva";
		}

		public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "Total";
		}

		public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Summary page footer time, built the same way as Text36.
			e.Value = this.Text9.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
		}

		public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Same page-number placeholder as Text26; ReportWordsToEnd__EndRender rebinds it to
			// Text12_GetValue_End.
			e.Value = "#%#{PageNofM}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода общего количества страниц. Вызывается один раз для получения общего количества страниц запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text12_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return this.ToString(sender,this.PageNofM, true);
		}

		public void GroupHeaderBand2__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
		{
			// Groups the summary page by the same tipo field as GroupHeaderBand1.
			e.Value = this.sp_conLibro_Honorarios.tipo;
		}

		public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			// Summary-page total scoped to GroupHeaderBand2; its value comes from Text43_Sum
			// through Text43_GetValue_End.
			e.Value = "#%#{Sum(GroupHeaderBand2,sp_conLibro_Honorarios.monto_total)}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода агрегатных функций. Вызывается один раз для получения окончательного результата агрегатной функции запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text43_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Converts the summary accumulator to decimal and formats it like the main-page
			// subtotals.
			return this.Text43.TextFormat.Format(this.CheckExcelValue(sender, (decimal)ChangeType(this.Text43_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text44__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(GroupHeaderBand2,sp_conLibro_Honorarios.monto_retencion)}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода агрегатных функций. Вызывается один раз для получения окончательного результата агрегатной функции запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text44_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return this.Text44.TextFormat.Format(this.CheckExcelValue(sender, (decimal)ChangeType(this.Text44_Sum.GetValue(), typeof(decimal), true)));
		}

		public void Text45__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
			e.Value = "#%#{Sum(GroupHeaderBand2,sp_conLibro_Honorarios.monto_liquido)}";
			e.StoreToPrinted = true;
		}

		/// <summary>
		/// Событие необходимо для вывода агрегатных функций. Вызывается один раз для получения окончательного результата агрегатной функции запрошенной текстовой компоненты.
		/// Возвращает текст, который будет выводиться в эту компоненту.
		/// </summary>
		public string Text45_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return this.Text45.TextFormat.Format(this.CheckExcelValue(sender, (decimal)ChangeType(this.Text45_Sum.GetValue(), typeof(decimal), true)));
		}

		public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
		{
			// Init zeroes each accumulator and clearing TextValue drops the previous group's text;
			// without this, each tipo subtotal would keep adding onto the one before it.
			this.Text41_Sum.Init();
			this.Text41.TextValue = "";
			this.Text40_Sum.Init();
			this.Text40.TextValue = "";
			this.Text42_Sum.Init();
			this.Text42.TextValue = "";
		}

		public void Datasp_venLibro_Venta__BeginRender(object sender, System.EventArgs e)
		{
			// Clears the grand totals once, when the row band begins, so they cover every row of
			// that band.
			this.Text27_Sum.Init();
			this.Text27.TextValue = "";
			this.Text49_Sum.Init();
			this.Text49.TextValue = "";
			this.Text50_Sum.Init();
			this.Text50.TextValue = "";
		}

		/// <summary>
		/// This resets the summary-page accumulators. They are filled from
		/// GroupHeaderBand2__Rendering.
		/// </summary>
		public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
		{
			// These Init calls also discard any amounts GroupHeaderBand1__Rendering added to these
			// three sums before this point.
			this.Text43_Sum.Init();
			this.Text43.TextValue = "";
			this.Text44_Sum.Init();
			this.Text44.TextValue = "";
			this.Text45_Sum.Init();
			this.Text45.TextValue = "";
		}

		public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
		{
			// Rebinding when the group ends gives each placeholder its finished sum; each call
			// reads only its own accumulator, so the order of the three calls does not matter.
			this.Text41.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text41_GetValue_End));
			this.Text42.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text42_GetValue_End));
			this.Text40.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text40_GetValue_End));
		}

		public void Datasp_venLibro_Venta__EndRender(object sender, System.EventArgs e)
		{
			// Rebinds the grand-total texts once the row band has finished adding rows.
			this.Text27.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text27_GetValue_End));
			this.Text50.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text50_GetValue_End));
			this.Text49.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text49_GetValue_End));
		}

		public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
		{
			// Rebinds the summary-page texts to their _GetValue_End methods when the tipo group on
			// the summary page ends.
			this.Text43.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text43_GetValue_End));
			this.Text45.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text45_GetValue_End));
			this.Text44.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text44_GetValue_End));
		}

		/// <summary>
		/// Each row rendered under the receipt-type group adds its gross, withholding and net
		/// amounts to two sets of sums. The first set (Text41, Text40, Text42) feeds the type
		/// subtotal on the main page. The second set (Text43, Text44, Text45) is started again
		/// and fed by the summary page's own group.
		/// </summary>
		public void GroupHeaderBand1__Rendering(object sender, System.EventArgs e)
		{
			this.Text41_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_total);
			this.Text40_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_retencion);
			this.Text42_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_liquido);
			// Text43_Sum, Text44_Sum and Text45_Sum receive the same amounts as the first three,
			// so their value at GroupHeaderBand2__EndRender includes what both Rendering handlers
			// added since GroupHeaderBand2__BeginRender.
			this.Text43_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_total);
			this.Text44_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_retencion);
			this.Text45_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_liquido);
		}

		public void GroupHeaderBand2__Rendering(object sender, System.EventArgs e)
		{
			// Adds the current row's three amounts to the summary-page sums read by Text43, Text44
			// and Text45.
			this.Text43_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_total);
			this.Text44_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_retencion);
			this.Text45_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_liquido);
		}

		public void Datasp_venLibro_Venta__Rendering(object sender, System.EventArgs e)
		{
			// Adds every rendered row's amounts to the grand totals; a row with 100000 gross,
			// 10000 withholding and 90000 net raises each sum by those amounts.
			this.Text27_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_total);
			this.Text49_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_retencion);
			this.Text50_Sum.CalcItem(this.sp_conLibro_Honorarios.monto_liquido);
		}

		public void ReportWordsToEnd__EndRender(object sender, System.EventArgs e)
		{
			// Runs when the whole report has finished, after the page count is final; both page
			// footers then read PageNofM through their _GetValue_End methods.
			this.Text26.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text26_GetValue_End));
			this.Text12.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text12_GetValue_End));
		}
		#endregion
		#endregion
    }
}
