/*
 * Supplies the runtime code behind a Stimulsoft cash-book report. Public fields hold caller-set
 * parameters, component references and data-source references, and event handlers compute text
 * values or hide components while the report renders. The __GetValue handlers fill header texts
 * from constants, from the fecini and fecfin dates, and from sp_Registro_Sel. The _Conditions
 * handlers test the flags Condicion, membrete, folio and desde; when a test passes they restyle
 * the sender, strip its border and disable it so it does not print. The two folio texts store a
 * placeholder and take their final string from the matching _GetValue_End method, so all these
 * flags should be set before rendering.
 */
using System;
using System.Drawing;
using System.Drawing.Printing;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Controls;
using Stimulsoft.Controls.Win.DotNetBar;
using Stimulsoft.Report;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Export;
using Stimulsoft.Report.Events;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Design;
using Stimulsoft.Report.Print;



namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Start and end of the date range printed by Text37 and Text38. Both default to zero
        /// ticks, which is DateTime.MinValue, until the caller assigns them.
        /// </summary>
        public DateTime fecini = new System.DateTime(0);
        public DateTime fecfin = new System.DateTime(0);
        public int proveedor = 0;
        public int RutEmpresa = 0;
        /// <summary>
        /// Any nonzero value makes Page1_Conditions disable the component that condition is
        /// attached to; the default 0 leaves it alone.
        /// </summary>
        public int Condicion = 0;
        public string identificadorEmp;
        /// <summary>
        /// Only the value 1 keeps the letterhead texts Text3, Text25, Text27, Text322, Text333 and
        /// Text28 enabled. Any other value, including the default 0, makes each of their condition
        /// handlers disable them.
        /// </summary>
        public int membrete = 0;
        /// <summary>
        /// Folio offset read by Text43, which prints desde + PageNumber - 1. When folio is 1, a
        /// positive desde disables Text46 and leaves Text43, while a zero desde disables Text43 and
        /// leaves Text46.
        /// </summary>
        public decimal desde = 0m;
        /// <summary>
        /// Unless this equals 1, both Text43_Conditions and Text46_Conditions disable their
        /// component, so neither folio text prints.
        /// </summary>
        public int folio = 0;
        public StiPage Page1;
        public StiPageHeaderBand PageHeaderBand1;
        public StiText Text5;
        public StiText Text6;
        public StiText Text99;
        public StiText Text35;
        public StiText Text37;
        public StiText Text38;
        public StiText Text46;
        public StiText Text43;
        public StiText Text3;
        public StiText Text25;
        public StiText Text27;
        public StiText Text322;
        public StiText Text333;
        public StiText Text28;
        public StiPageFooterBand PageFooterBand1;
        public StiText Text36;
        public StiText Text26;
        public StiHeaderBand HeaderBand2;
        public StiText _FECHA_OP;
        public StiText _RUT_EMISOR;
        public StiText _GLOSA;
        public StiText _NRO;
        public StiText _PERIODO;
        public StiText _TIPO_OPERACION;
        public StiText _FOLIO;
        public StiText _TIPO_DOCTO;
        public StiText _MONTO_TOTAL;
        public StiText _MONTO_AFECTO;
        public StiDataBand DataBand2;
        public StiText PERIODO;
        public StiText TIPO_OPERACION;
        public StiText FOLIO;
        public StiText TIPO_DOCTO;
        public StiText NRO;
        public StiText FECHA_OP;
        public StiText RUT_EMISOR;
        public StiText GLOSA_MOVIMIENTO;
        public StiText MONTO_TOTAL;
        public StiText MONTO_AFECTO;
        public StiFooterBand FooterBand2;
        public StiText _FLUJO_INGRESOS_EGRESOS;
        public StiText _TOT_MONTO_FLUJO_INGRESOS;
        public StiText _TOT_MONTO_FLUJO_EGRESOS;
        public StiText _SALDO_FLUJO_CAJA;
        public StiText _MONTOS_AFECTAN_BASE_IMPONIBLE;
        public StiText _TOTAL_INGRESOS;
        public StiText _TOTAL_EGRESOS;
        public StiText _RESULTADOS;
        public StiText TOT_MONTO_FLUJO_INGRESOS;
        public StiSumDecimalFunctionService TOT_MONTO_FLUJO_INGRESOS_Sum;
        public StiText TOT_MONTO_FLUJO_EGRESOS;
        public StiSumDecimalFunctionService TOT_MONTO_FLUJO_EGRESOS_Sum;
        public StiText SALDO_FLUJO_CAJA;
        public StiSumDecimalFunctionService SALDO_FLUJO_CAJA_Sum1;
        public StiSumDecimalFunctionService SALDO_FLUJO_CAJA_Sum2;
        public StiText TOTAL_INGRESOS;
        public StiSumDecimalFunctionService TOTAL_INGRESOS_Sum;
        public StiText TOTAL_EGRESOS;
        public StiSumDecimalFunctionService TOTAL_EGRESOS_Sum;
        public StiText RESULTADOS;
        public StiSumDecimalFunctionService RESULTADOS_Sum1;
        public StiSumDecimalFunctionService RESULTADOS_Sum2;
        public StiHorizontalLinePrimitive HorizontalLinePrimitive2;
        public StiWatermark Page1_Watermark;
        public StiPage Page2;
        public StiPageHeaderBand PageHeaderBand2;
        public StiText Text9;
        public StiText Text10;
        public StiText Text13;
        public StiText Text14;
        public StiText Text15;
        public StiText Text16;
        public StiText Text11;
        public StiText Text12;
        public StiText Text1;
        public StiText Text2;
        public StiText Text4;
        public StiText Text7;
        public StiText Text8;
        public StiText Text29;
        public StiPageFooterBand PageFooterBand2;
        public StiText Text105;
        public StiText Text106;
        public StiHeaderBand HeaderBand1;
        public StiText _PERCIBIDOS_POR_COBRAR;
        public StiText _REGISTRO_OPERACIONES_INGRESOS;
        public StiText _MONTO_INGRESOS;
        public StiText _GLOSA_OPERACION_INGRESOS;
        public StiText _CORRELATIVO_INGRESOS;
        public StiText _N_DOCUMENTO_INGRESOS;
        public StiText _TIPO_DOCUMENTO_INGRESOS;
        public StiText _RUT_RECEPTOR;
        public StiText _INGRESOS;
        public StiText _RAZON_SOCIAL_INGRESOS;
        public StiText _FECHA_OPERACION_INGRESOS;
        public StiDataBand DataBand1;
        public StiText CORRELATIVO_INGRESOS;
        public StiText N__DOCUMENTO;
        public StiText TIPO_DOCUMENTO_INGRESOS;
        public StiText RUT_RECEPTOR;
        public StiText RAZON_SOCIAL_INGRESOS;
        public StiText FECHA_OPERACION_INGRESOS;
        public StiText PERCIBIDOS_COBRAR;
        public StiText MONTO_INGRESOS;
        public StiText GLOSA_DE_OPERACION_INGRESOS;
        public StiFooterBand FooterBand1;
        public StiText _TOTAL_INGRESOS_PERCIBIDOS;
        public StiText TOTAL_INGRESOS_PERCIBIDOS;
        public StiSumDecimalFunctionService TOTAL_INGRESOS_PERCIBIDOS_Sum;
        public StiText _CANTIDAD_DOCUMENTOS_INGRESOS;
        public StiText CANTIDAD_DOCUMENTOS_INGRESOS;
        public StiCountFunctionService CANTIDAD_DOCUMENTOS_INGRESOS_Count;
        public StiHorizontalLinePrimitive HorizontalLinePrimitive1;
        public StiWatermark Page2_Watermark;
        public StiPage Page3;
        public StiPageHeaderBand PageHeaderBand3;
        public StiText Text77;
        public StiText Text78;
        public StiText Text81;
        public StiText Text82;
        public StiText Text83;
        public StiText Text84;
        public StiText Text79;
        public StiText Text80;
        public StiText Text72;
        public StiText Text73;
        public StiText Text74;
        public StiText Text75;
        public StiText Text76;
        public StiText Text120;
        public StiPageFooterBand PageFooterBand3;
        public StiText Text107;
        public StiText Text108;
        public StiHeaderBand HeaderBand3;
        public StiText _PAGOS_ADEUDADOS;
        public StiText _REGISTRO_OPERACIONES_EGRESOS;
        public StiText _MONTO_EGRESOS;
        public StiText _GLOSA_OPERACION_EGRESOS;
        public StiText _CORRELATIVO_EGRESOS;
        public StiText _N_DOCUMENTO_EGRESOS;
        public StiText _TIPO_DOCUMENTO_EGRESOS;
        public StiText _RUT_EMISOR_EGRESOS;
        public StiText _EGRESOS;
        public StiText _RAZON_SOCIAL_EGRESOS;
        public StiText _FECHA_OPERACION_EGRESOS;
        public StiDataBand DataBand3;
        public StiText CORRELATIVO_EGRESOS;
        public StiText N__DOCTO;
        public StiText RUT_EMISOR_EGRESOS;
        public StiText RAZON_SOCIAL_EGRESOS;
        public StiText FECHA_OPERACION_EGRESOS;
        public StiText MONTO_EGRESOS;
        public StiText GLOSA_DE_OPERACION_EGRESOS;
        public StiText TIPO_DOCUMENTO_EGRESOS;
        public StiText PAGADOS_ADEUDADOS;
        public StiFooterBand FooterBand3;
        public StiText _TOTAL_EGRESOS_PERCIBIDOS;
        public StiText TOTAL_EGRESOS_PERCIBIDOS;
        public StiSumDecimalFunctionService TOTAL_EGRESOS_PERCIBIDOS_Sum;
        public StiText _CANTIDAD_DOCUMENTOS_EGRESOS;
        public StiText CANTIDAD_DOCUMENTOS_EGRESOS;
        public StiCountFunctionService CANTIDAD_DOCUMENTOS_EGRESOS_Count;
        public StiHorizontalLinePrimitive HorizontalLinePrimitive3;
        public StiWatermark Page3_Watermark;
        public StiPrinterSettings Report_PrinterSettings;
        /// <summary>
        /// Report data sources. The handlers in this class read column values only from
        /// sp_Registro_Sel, to build the company and representative header lines.
        /// </summary>
        public Report.sp_conLibro_CajaDataSource sp_conLibro_Caja;
        public Report.sp_Registro_SelDataSource sp_Registro_Sel;
        public Report.sp_conLibroDeCajaDataSource sp_conLibroDeCaja;
        public Report.sp_conLibroDeCaja_EgresoDataSource sp_conLibroDeCaja_Egreso;				
		
		
		/// <summary>
		/// Condition handler keyed only on Condicion. The sender is treated at once as a brush
		/// holder, a border holder and a component, so it must implement IStiBrush and IStiBorder
		/// or the casts throw.
		/// </summary>
		private void Page1_Conditions(object sender, System.EventArgs e)
		{
		// When Condicion is nonzero, the sender gets a transparent brush and no border sides, then
		// is disabled. The border is cloned before Side changes, so only this copy loses its sides
		// and the object it replaced is left as it was.
		if (Condicion!=0)
		{ ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		}


		/// <summary>
		/// Fixed report title text for the header.
		/// </summary>
		public void Text5__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		e.Value = "LIBRO DE CAJA";
		}


		/// <summary>
		/// Trade-name line taken from the sp_Registro_Sel column nombre_fantasia.
		/// </summary>
		public void Text6__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		e.Value = ToString(sender, this.sp_Registro_Sel.nombre_fantasia, true);
		}


		/// <summary>
		/// Fixed label and connector texts; they print as given and do no other work.
		/// </summary>
		public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		e.Value = "Fecha :";
		}


		public void Text35__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		e.Value = "al";
		}


		public void Text37__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		// The raw fecini value passes through CheckExcelValue first, then through Text37's own
		// TextFormat. The printed date therefore follows whatever format is set on that component.
		e.Value = this.Text37.TextFormat.Format(CheckExcelValue(sender, this.fecini));
		}


		public void Text38__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		// Same path as Text37, but for the end date fecfin and Text38's format.
		e.Value = this.Text38.TextFormat.Format(CheckExcelValue(sender, this.fecfin));
		}


		/// <summary>
		/// Hides the page-number folio text unless folio is 1 and desde is not positive. For
		/// example, folio 1 with desde 0 leaves Text46 enabled, while folio 1 with desde 50
		/// disables it so that Text43 carries the folio instead.
		/// </summary>
		private void Text46_Conditions(object sender, System.EventArgs e)
		{
		// Both branches apply the same changes: brown text brush, transparent background, Arial 8
		// bold, no border, then Enabled = false.
		if (folio!=1)
		{ ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
		((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		// StiConditionPermissions.All lets the helper replace every font attribute of the sender,
		// not only some of them.
		StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold), StiConditionPermissions.All);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		else
		{
		// Reached only when folio is 1. A positive desde means numbering continues from an offset,
		// which is Text43's job.
		if (desde>0)
		{ ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
		((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold), StiConditionPermissions.All);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		}

		}


		/// <summary>
		/// Value handler for the folio that equals the page number.
		/// </summary>
		public void Text46__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		// The "#%#" prefix together with StoreToPrinted = true keeps this expression as a
		// placeholder. The text actually printed comes from Text46_GetValue_End, not from this
		// string.
		e.Value = "#%#FOLIO: {PageNumber}";
		e.StoreToPrinted = true;
		}
		/// <summary>
		/// Builds the final folio string from the current PageNumber. For example, page 4 yields
		/// "FOLIO: 4".
		/// </summary>
		public string Text46_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			return "FOLIO: " + ToString(sender, this.PageNumber, true);
		}

		/// <summary>
		/// Mirror of Text46_Conditions. This text survives only when folio is 1 and desde is
		/// nonzero, so for folio 1 with a positive or zero desde exactly one of the two folio texts
		/// stays enabled.
		/// </summary>
		private void Text43_Conditions(object sender, System.EventArgs e)
		{
		if (folio!=1)
		{ ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
		((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold), StiConditionPermissions.All);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		else
		{
		// Reached only when folio is 1. A zero desde means no offset, so Text46 prints the plain
		// page number and this text is disabled.
		if (desde==0)
		{ ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
		((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold), StiConditionPermissions.All);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		}

		}

		public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		// Placeholder as in Text46. The offset expression is evaluated later in
		// Text43_GetValue_End.
		e.Value = "#%#FOLIO: {desde + PageNumber - 1}";
		e.StoreToPrinted = true;
		}
		public string Text43_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
			// Subtracting 1 makes the first page print desde itself. For example, desde 120 on
			// page 3 gives 120 + 3 - 1 = 122, printed as "FOLIO: 122".
			return "FOLIO: " + ToString(sender, this.desde + this.PageNumber - 1, true);
		}

		/// <summary>
		/// Letterhead condition: disables the company-name text whenever membrete is not 1. Text25,
		/// Text27, Text322, Text333 and Text28 use the same test and the same styling steps.
		/// </summary>
		private void Text3_Conditions(object sender, System.EventArgs e)
		{
		if (membrete!=1)
		{ ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
		((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold), StiConditionPermissions.All);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		}


		public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		// Company name from the sp_Registro_Sel column empresa.
		e.Value = ToString(sender, this.sp_Registro_Sel.empresa, true);
		}

		private void Text25_Conditions(object sender, System.EventArgs e)
		{
		if (membrete!=1)
		{ ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
		((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold), StiConditionPermissions.All);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		}


		public void Text25__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		// Address line joining diremp, Comuna and ciudad with ", ". The separators are added even
		// when a part converts to an empty string.
		e.Value = ToString(sender, this.sp_Registro_Sel.diremp, true) + ", " + ToString(sender, this.sp_Registro_Sel.Comuna, true) + ", " + ToString(sender, this.sp_Registro_Sel.ciudad, true);
		}



		private void Text27_Conditions(object sender, System.EventArgs e)
		{
		if (membrete!=1)
		{ ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
		((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold), StiConditionPermissions.All);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		}

		public void Text27__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		// Business line from the sp_Registro_Sel column giremp, printed with no label.
		e.Value = ToString(sender, this.sp_Registro_Sel.giremp, true);
		}
		private void Text322_Conditions(object sender, System.EventArgs e)
		{
		if (membrete!=1)
		{ ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
		((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold), StiConditionPermissions.All);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		}


		public void Text322__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		// Legal representative's name, prefixed with a fixed label.
		e.Value = "REP. LEGAL: " + ToString(sender, this.sp_Registro_Sel.nombre_rep, true);
		}

		private void Text333_Conditions(object sender, System.EventArgs e)
		{
		if (membrete!=1)
		{ ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
		((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold), StiConditionPermissions.All);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		}


		public void Text333__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		// The representative's RUT is formatted with "{0:N0}", which adds the current culture's
		// group separators and drops decimals; the check digit dv_rep is then appended after " -
		// ". For example, 12345678 with check digit 5 under en-US becomes "RUT REP.: 12,345,678 -
		// 5".
		e.Value = "RUT REP.: " + ToString(sender, Format("{0:N0}", this.sp_Registro_Sel.rut_rep), true) + " - " + ToString(sender, this.sp_Registro_Sel.dv_rep, true);
		}

		private void Text28_Conditions(object sender, System.EventArgs e)
		{
		if (membrete!=1)
		{ ((IStiTextBrush)sender).TextBrush = new StiSolidBrush(Color.FromArgb(255, 183, 117, 64));
		((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
		StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8f, System.Drawing.FontStyle.Bold), StiConditionPermissions.All);
		((IStiBorder)sender).Border = (StiBorder)(((IStiBorder)sender).Border.Clone());
		((IStiBorder)sender).Border.Side = StiBorderSides.None;
		((StiComponent)sender).Enabled = false;
		}
		}


		public void Text28__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
		// Company RUT built the same way as Text333, from rutemp and its check digit digemp.
		e.Value = "RUT: " + ToString(sender, Format("{0:N0}", this.sp_Registro_Sel.rutemp), true) + " - " + ToString(sender, this.sp_Registro_Sel.digemp, true);
		}


        /// <summary>
        /// The handlers above use fields such as Text37, Text38, Text43, Text46 and
        /// sp_Registro_Sel. Those fields must be assigned before rendering, which is why
        /// construction runs InitializeComponent.
        /// </summary>
        public Report()
        {
            InitializeComponent();
        }
    }
}
