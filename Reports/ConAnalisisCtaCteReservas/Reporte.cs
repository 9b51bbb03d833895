#region Código generado por el diseñador de Stimulsoft Reports.NET 
namespace Reports
{
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Controls;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Chart;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Gauge;
    using Stimulsoft.Report.Gis;
    using System;
    using System.ComponentModel;
    using System.Data;
    using System.Windows.Forms;

    /// <summary>
    /// Clase, Mediante la cual se puede acceder a todos los elementos del informe
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        public Report()
        {
            // Builds all the components and attaches the event handlers below. No event in this
            // class fires until this has run.
            InitializeComponent();
        }

        #region Designer generated code
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Por_Cuenta_Vertical_Resumida oculta sus elementos graficos para la condicion establecida
        /// </summary>
        /// <param name="sender">StiComponent, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">EventArgs, argumento que recibe el evento</param>
        private void Por_Cuenta_Vertical_Resumida_Conditions(object sender, System.EventArgs e)
        {
	// This layout is hidden whenever Condicion is not 0. Together with PorRutVertical_Conditions,
	// which hides its own layout whenever Condicion is not 1, a value of 0 or 1 shows exactly one
	// layout. Any other value hides both.
	if((Condicion!=0))
	((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
	// The border is cloned before its Side is changed, so that turning the sides off affects only
	// this component's copy and not a border object that other components may share.
	if((Condicion!=0))
	((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
	if((Condicion!=0))
	((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
	// Disabling the component is what actually removes it from the output. The brush and border
	// changes above only blank it visually. All four steps test the same condition and must stay
	// together.
	if((Condicion!=0))
	((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente titulo obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// titulo is passed through as it is, the same as in Text3 in the other layout.
	e.Value = ((string)(this.ToString(sender, titulo, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text40 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// The date range uses the day.month.four-digit-year format, followed by the counterparty range
	// labelled with identificadorEmp. Text73 builds the identical string for the other layout, so
	// the two must be changed together.
	e.Value = Text40.TextFormat.Format(this.CheckExcelValue(sender, (("FECHA:" + this.Format("{0:dd.MM.yyyy}", FECINI)) 
			+ ("  al " + (this.Format("{0:dd.MM.yyyy}", FECFIN) 
			+ ("    " + (identificadorEmp + (": " + (RUTINI + (" Hasta " + RUTFIN))))))))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text42 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text42__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Shows the account range and the business unit description. RUTINI, RUTFIN, CTAINI, CTAFIN
	// and descunineg are joined as they are, so an empty value leaves just the label.
	e.Value = Text42.TextFormat.Format(this.CheckExcelValue(sender, (("CUENTAS: " + CTAINI) 
			+ (" hasta  " + (CTAFIN + ("   U.NEGOCIOS: " + descunineg))))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text43 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text43__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_Registro_Sel.empresa, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text57 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text57__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// The company identifier number is formatted with N0, which groups thousands according to the
	// current culture. For example, 12345678 becomes "12,345,678" or "12.345.678". The check digit
	// digemp is appended after " - ".
	e.Value = (((string)(this.ToString(sender, identificadorEmp, true))) 
			+ (": " + (((string)(this.ToString(sender, this.Format("{0:N0}", sp_Registro_Sel.rutemp), true))) 
			+ (" - " + ((string)(this.ToString(sender, sp_Registro_Sel.digemp, true)))))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text58 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text58__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = (((string)(this.ToString(sender, sp_Registro_Sel.diremp, true))) 
			+ (" - " + (((string)(this.ToString(sender, sp_Registro_Sel.Comuna, true))) 
			+ (" - " + ((string)(this.ToString(sender, sp_Registro_Sel.ciudad, true)))))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text59 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text59__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_Registro_Sel.giremp, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text63 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text63__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ("Teléfono:" + ((string)(this.ToString(sender, sp_Registro_Sel.fonemp1, true))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text84 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Shows the report's Time value next to the "Emitido el" label, as the time the report was
	// issued.
	e.Value = Text84.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text85 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text85__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = Text85.TextFormat.Format(this.CheckExcelValue(sender, "Emitido el"));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text86 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text86__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// The total page count is not known while the page is still being rendered. This placeholder
	// is stored, and the real text is produced later by Text86_GetValue_End.
	e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text86 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text86_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Here PageNumber and TotalPageCount both hold final values, giving text such as "Página 3 de
	// 12".
	_valueToReturn = Text86.TextFormat.Format(this.CheckExcelValue(sender, ("Página " + (this.PageNumber + (" de " + this.TotalPageCount)))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupHeaderBand17 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiGroupHeaderBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void GroupHeaderBand17__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// Groups rows by account first in this layout, followed by ctacte, tipo_docto and num_docto.
	// The data is expected to arrive sorted in that order, or groups with the same key will appear
	// more than once.
	e.Value = ((object)(sp_conAnalisisCtaCte.cuenta));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text87 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text87__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Cuenta:";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text88 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text88__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = Text88.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.cuenta));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text89 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text89__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupHeaderBand18 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiGroupHeaderBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void GroupHeaderBand18__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// The counterparty grouping level inside each account. Sums scoped to GroupHeaderBand18 add up
	// over this level.
	e.Value = ((object)(sp_conAnalisisCtaCte.ctacte));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupHeaderBand19 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiGroupHeaderBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void GroupHeaderBand19__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// The document type grouping level.
	e.Value = ((object)(sp_conAnalisisCtaCte.tipo_docto));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupHeaderBand20 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiGroupHeaderBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void GroupHeaderBand20__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// The document number grouping level. Its rows are the ones the running balance covers before
	// GroupFooterBand20 resets it.
	e.Value = ((object)(sp_conAnalisisCtaCte.num_docto));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text90 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text90__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Debe";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text91 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text91__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Haber";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text93 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text93__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, identificadorEmp, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text94 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text94__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Unidad de Negocio";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text95 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text95__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Cod. Uni.";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text92 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text92__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Saldo";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupFooterBand20 reinicia el saldo en linea despues de imprimirse
        /// </summary>
        /// <param name="sender">StiGroupFooterBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">EventArgs, argumento que recibe el evento</param>
        public void GroupFooterBand20_AfterPrint(object sender, System.EventArgs e)
        {
	// Clears the running balance once GroupFooterBand20 has printed, so the next group's rows
	// start from zero. In this layout the reset comes at the end of a group, while the other
	// layout resets at the start.
	Saldoenlinea = 0M;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text118 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text118__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// The placeholder string beginning with "#%#" is what the engine receives at first. The text
	// that is finally shown comes from Text118_GetValue_End, and StoreToPrinted keeps the
	// component so that it can be filled in once the total is known. Text118 totals haber within
	// the GroupHeaderBand18 group.
	e.Value = "#%#{Sum(GroupHeaderBand18,sp_conAnalisisCtaCte.haber)}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text118 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text118_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Converts the haber aggregate to decimal before formatting it, so the cell uses Text118's
	// numeric format, whatever type the aggregate returns.
	_valueToReturn = Text118.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(this.ChangeType(Text118_Sum.GetValue(), typeof(decimal), true)))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text119 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text119__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Text119 totals debe within the GroupHeaderBand18 group. Note that the lower-numbered Text118
	// holds haber and Text119 holds debe.
	e.Value = "#%#{Sum(GroupHeaderBand18,sp_conAnalisisCtaCte.debe)}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text119 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text119_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Formats the final debe total for the GroupHeaderBand18 group once it has been collected.
	_valueToReturn = Text119.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(this.ChangeType(Text119_Sum.GetValue(), typeof(decimal), true)))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text120 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text120__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Joins the counterparty number and its check digit with a hyphen. Example: ctacte 1234 with
	// digcte 5 gives "1234-5".
	e.Value = Text120.TextFormat.Format(this.CheckExcelValue(sender, ((sp_conAnalisisCtaCte.ctacte + "-") 
			+ sp_conAnalisisCtaCte.digcte)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text121 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text121__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_conAnalisisCtaCte.nomcte, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text122 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text122__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = Text122.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.descripcion));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text123 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text123__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = Text123.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.uni_negocio));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text117 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text117__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// The sign of the balance is dropped, so a net debit and a net credit of the same size print
	// the same way. Example: debe 500 with haber 800 shows 300, and so does debe 800 with haber
	// 500. The expression string has to stay in line with the arithmetic in Text117_GetValue_End.
	e.Value = "#%#{Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber)  )}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text117 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text117_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Text117_Sum1 is taken as the debe total and Text117_Sum2 as the haber total. Swapping them
	// would not change the result, because of Math.Abs, but both aggregates must cover the same
	// rows for the difference to mean anything.
	_valueToReturn = Text117.TextFormat.Format(this.CheckExcelValue(sender, Math.Abs(((decimal)(this.ChangeType(Text117_Sum1.GetValue(), typeof(decimal), true)))- ((decimal)(this.ChangeType(Text117_Sum2.GetValue(), typeof(decimal), true))))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupFooterBand18 reinicia el saldo en linea despues de imprimirse
        /// </summary>
        /// <param name="sender">StiGroupFooterBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">EventArgs, argumento que recibe el evento</param>
        public void GroupFooterBand18_AfterPrint(object sender, System.EventArgs e)
        {
	// A second reset after GroupFooterBand18 prints. Since the assignment is idempotent, an extra
	// reset does no harm if GroupFooterBand20 has already cleared the balance.
	Saldoenlinea = 0M;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text125 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text125__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Totals debe within the GroupHeaderBand3 group. The final text comes from
	// Text125_GetValue_End.
	e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.debe)}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text125 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text125_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Gives the final debe subtotal for the GroupHeaderBand3 group as a decimal, in Text125's
	// format.
	_valueToReturn = Text125.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(this.ChangeType(Text125_Sum.GetValue(), typeof(decimal), true)))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text126 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text126__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Totals haber within the GroupHeaderBand3 group. The final text comes from
	// Text126_GetValue_End.
	e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.haber)}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text126 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text126_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Gives the final haber subtotal for the GroupHeaderBand3 group as a decimal, in Text126's
	// format.
	_valueToReturn = Text126.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(this.ChangeType(Text126_Sum.GetValue(), typeof(decimal), true)))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text128 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text128__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = Text128.TextFormat.Format(this.CheckExcelValue(sender, "Total Cuenta"));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text127 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text127__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Prints the absolute net balance, the same as Text117. Example: debe 1200 with haber 200
	// shows 1000. The expression has to match Text127_GetValue_End.
	e.Value = "#%#{Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber)  )}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text127 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text127_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Math.Abs is applied after the subtraction, not to each sum separately, so the two totals
	// partly cancel before the sign is dropped. Example: 200 - 1200 = -1000, which prints as 1000.
	_valueToReturn = Text127.TextFormat.Format(this.CheckExcelValue(sender, Math.Abs(((decimal)(this.ChangeType(Text127_Sum1.GetValue(), typeof(decimal), true)))- ((decimal)(this.ChangeType(Text127_Sum2.GetValue(), typeof(decimal), true))))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text140 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text140__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// This sum names no band, unlike the group subtotals, and it is paired with the "Total
	// Informe" label. The final text comes from Text140_GetValue_End.
	e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text140 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text140_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Formats the final debe total once all the rows it covers have been processed.
	_valueToReturn = Text140.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(this.ChangeType(Text140_Sum.GetValue(), typeof(decimal), true)))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text141 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text141__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// The haber counterpart of Text140, also with no band scope, with its final text in
	// Text141_GetValue_End.
	e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text141 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text141_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Formats the final haber total. Together with Text140 it gives the two sides whose difference
	// Text150 shows as a balance.
	_valueToReturn = Text141.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(this.ChangeType(Text141_Sum.GetValue(), typeof(decimal), true)))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text151 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text151__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = Text151.TextFormat.Format(this.CheckExcelValue(sender, "Total Informe"));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text150 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text150__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Grand total row: the absolute value of total debe minus total haber, with the same loss of
	// sign as the subtotals.
	e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text150 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text150_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Takes the difference of the two aggregate values and then its absolute value. The report
	// total therefore shows how large the net balance is, not whether it is a debit or a credit.
	_valueToReturn = Text150.TextFormat.Format(this.CheckExcelValue(sender, Math.Abs(((decimal)(this.ChangeType(Text150_Sum1.GetValue(), typeof(decimal), true)))- ((decimal)(this.ChangeType(Text150_Sum2.GetValue(), typeof(decimal), true))))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente PorRutVertical oculta sus elementos graficos para la condicion establecida
        /// </summary>
        /// <param name="sender">StiComponent, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">EventArgs, argumento que recibe el evento</param>
        private void PorRutVertical_Conditions(object sender, System.EventArgs e)
        {
	// This layout is hidden whenever Condicion is not 1. It is the counterpart of
	// Por_Cuenta_Vertical_Resumida_Conditions, and the two tests are what select between the
	// account layout and the counterparty layout.
	if((Condicion!=1))
	((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
	// The border is cloned here for the same reason as in the other layout, so that clearing the
	// sides does not change a border that other components share.
	if((Condicion!=1))
	((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
	if((Condicion!=1))
	((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = StiBorderSides.None;
	if((Condicion!=1))
	((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text3 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text3__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, titulo, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text81 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_Registro_Sel.empresa, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text82 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Same company line as Text57. Both layouts format the number with N0, so the thousands
	// separator follows the culture.
	e.Value = (((string)(this.ToString(sender, identificadorEmp, true))) 
			+ (": " + (((string)(this.ToString(sender, this.Format("{0:N0}", sp_Registro_Sel.rutemp), true))) 
			+ (" - " + ((string)(this.ToString(sender, sp_Registro_Sel.digemp, true)))))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text96 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text96__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = (((string)(this.ToString(sender, sp_Registro_Sel.diremp, true))) 
			+ (" - " + (((string)(this.ToString(sender, sp_Registro_Sel.Comuna, true))) 
			+ (" - " + ((string)(this.ToString(sender, sp_Registro_Sel.ciudad, true)))))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text97 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text97__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_Registro_Sel.giremp, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text98 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text98__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ("Teléfono:    " + ((string)(this.ToString(sender, sp_Registro_Sel.fonemp1, true))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text73 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Same header text as Text40. Keeping the two identical makes both layouts show the same
	// filters.
	e.Value = Text73.TextFormat.Format(this.CheckExcelValue(sender, (("FECHA:" + this.Format("{0:dd.MM.yyyy}", FECINI)) 
			+ ("  al " + (this.Format("{0:dd.MM.yyyy}", FECFIN) 
			+ ("    " + (identificadorEmp + (": " + (RUTINI + (" Hasta " + RUTFIN))))))))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text80 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Same filter line as Text42, for the counterparty layout.
	e.Value = Text80.TextFormat.Format(this.CheckExcelValue(sender, (("CUENTAS: " + CTAINI) 
			+ (" hasta  " + (CTAFIN + ("   U.NEGOCIOS: " + descunineg))))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text99 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text99__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Same issue time as Text84, for the counterparty layout.
	e.Value = Text99.TextFormat.Format(this.CheckExcelValue(sender, this.Time));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text100 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text100__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = Text100.TextFormat.Format(this.CheckExcelValue(sender, "Emitido el"));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text101 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text101__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Same deferred page numbering as Text86, for the other layout.
	e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
	e.StoreToPrinted = true;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text101 obtiene un valor final a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <returns>string, valor final al componente</returns>
        public string Text101_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
	string _valueToReturn = null;
	// Produces the final page text for the counterparty layout, once the total page count is
	// known.
	_valueToReturn = Text101.TextFormat.Format(this.CheckExcelValue(sender, ("Página " + (this.PageNumber + (" de " + this.TotalPageCount)))));
	return _valueToReturn;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupHeaderBand9 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiGroupHeaderBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void GroupHeaderBand9__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// The counterparty layout groups by ctacte first and then by account. This is the reverse of
	// the account layout, and the same rows are subtotalled in a different order.
	e.Value = ((object)(sp_conAnalisisCtaCte.ctacte));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text105 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = (((string)(this.ToString(sender, identificadorEmp, true))) + ":");
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text106 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Same number-hyphen-digit form as Text120, for the counterparty group header in the other
	// layout.
	e.Value = Text106.TextFormat.Format(this.CheckExcelValue(sender, ((sp_conAnalisisCtaCte.ctacte + "-") 
			+ sp_conAnalisisCtaCte.digcte)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text107 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_conAnalisisCtaCte.nomcte, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupHeaderBand10 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiGroupHeaderBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void GroupHeaderBand10__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// The account level inside each counterparty. The running balance is reset after this header
	// prints.
	e.Value = ((object)(sp_conAnalisisCtaCte.cuenta));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text109 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text109__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Cuenta:\r\n";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text111 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text111__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_conAnalisisCtaCte.cuenta, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text112 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text112__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_conAnalisisCtaCte.NombreCuenta, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupHeaderBand10 reinicia el saldo en linea despues de imprimirse
        /// </summary>
        /// <param name="sender">StiGroupHeaderBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">EventArgs, argumento que recibe el evento</param>
        public void GroupHeaderBand10_AfterPrint(object sender, System.EventArgs e)
        {
	// Clears the running balance as soon as the account header prints, so a balance from the
	// previous account is never carried into the next one, even if the document number reset did
	// not run in between.
	Saldoenlinea = 0M;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text113 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text113__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Número";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text114 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text114__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Fecha\r\n";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text133 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text133__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "T";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text134 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text134__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Debe";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text135 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text135__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Glosa";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text136 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text136__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Haber";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text137 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text137__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "#\r\n";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text142 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text142__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Venc.\r\n";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text143 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text143__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Número\r\n";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text157 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text157__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Doc\r\n";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text158 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text158__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Saldo";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text172 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text172__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = "Doc\r\n";
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupHeaderBand11 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiGroupHeaderBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void GroupHeaderBand11__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// The document type level of the counterparty layout.
	e.Value = ((object)(sp_conAnalisisCtaCte.tipo_docto));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupHeaderBand12 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiGroupHeaderBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void GroupHeaderBand12__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// The document number level. It is the innermost group, and the reset after its header gives
	// each document its own running balance.
	e.Value = ((object)(sp_conAnalisisCtaCte.num_docto));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente GroupHeaderBand12 reinicia el saldo en linea despues de imprimirse
        /// </summary>
        /// <param name="sender">StiGroupHeaderBand, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">EventArgs, argumento que recibe el evento</param>
        public void GroupHeaderBand12_AfterPrint(object sender, System.EventArgs e)
        {
	// Resetting after the document number header prints means each document number group starts
	// its running balance at zero. The header prints before its detail rows, so the first row of a
	// new document shows only its own debe minus haber.
	Saldoenlinea = 0M;
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text144 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text144__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = Text144.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.fecha));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text145 obtiene su etiqueta
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text145__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// This tag has no OPENDOC prefix and carries Tipo, numero, linea and fecha, separated by " @
	// ", in that order. A reader that dispatches on the first field will therefore treat it
	// differently from the document-cell tags.
	e.Value = ((object)(((((((this.ToString(sender, sp_conAnalisisCtaCte.Tipo, false) 
			+ " @ ") 
			+ this.ToString(sender, sp_conAnalisisCtaCte.numero, false)) 
			+ " @ ") 
			+ this.ToString(sender, sp_conAnalisisCtaCte.linea, false)) 
			+ " @ ") 
			+ this.ToString(sender, sp_conAnalisisCtaCte.fecha, false))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text145 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text145__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_conAnalisisCtaCte.numero, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text146 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text146__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Turns the numeric Tipo into a one-letter code: 1 gives "I", 2 gives "E" and 3 gives "T". Any
	// other Tipo matches none of the three conditions, so no letter is chosen for that row.
	e.Value = ((string)(this.ToString(sender, Stimulsoft.Report.Dictionary.StiFunctionsProgrammingShortcut.Switch((sp_conAnalisisCtaCte.Tipo == 1), "I", (sp_conAnalisisCtaCte.Tipo == 2), "E", (sp_conAnalisisCtaCte.Tipo == 3), "T"), true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text147 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text147__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_conAnalisisCtaCte.glosa_linea, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text153 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text153__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = ((string)(this.ToString(sender, sp_conAnalisisCtaCte.linea, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text148 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text148__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = Text148.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.debe));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text149 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text149__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	e.Value = Text149.TextFormat.Format(this.CheckExcelValue(sender, sp_conAnalisisCtaCte.haber));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text171 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text171__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// The running balance shown here is the balance carried so far plus this row's debe minus
	// haber. Saldoenlinea is not updated yet at this point; Text171_AfterPrint adds the row
	// afterwards. Example: with rows (debe 100, haber 0) and then (debe 0, haber 30), this cell
	// shows 0 + 100 = 100 and then 100 - 30 = 70. If this method also changed Saldoenlinea, every
	// row would be counted twice.
	e.Value = Text171.TextFormat.Format(this.CheckExcelValue(sender, (this.Saldoenlinea 
			+ (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text171 acumula el saldo en linea despues de imprimirse
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">EventArgs, argumento que recibe el evento</param>
        public void Text171_AfterPrint(object sender, System.EventArgs e)
        {
	// Adds the row's movement to the carried balance only after the cell has printed, so the next
	// row starts from the value just shown. This must use the same debe minus haber expression as
	// Text171__GetValue, or the printed balance and the carried balance will drift apart. Only the
	// group resets below set it back to zero.
	Saldoenlinea = (Saldoenlinea 
			+ (sp_conAnalisisCtaCte.debe - sp_conAnalisisCtaCte.haber));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text173 obtiene su etiqueta
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text173__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// The tag packs five fields into one string, separated by " @ ": the literal OPENDOC, sistema,
	// ctacte, tipo_docto and num_docto. Whatever reads the tag to open the source document depends
	// on this exact order and separator. A field value that contains " @ " would shift every later
	// field by one position.
	e.Value = ((object)(((((((("OPENDOC @ " + this.ToString(sender, sp_conAnalisisCtaCte.sistema, false)) 
			+ " @ ") 
			+ this.ToString(sender, sp_conAnalisisCtaCte.ctacte, false)) 
			+ " @ ") 
			+ this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false)) 
			+ " @ ") 
			+ this.ToString(sender, sp_conAnalisisCtaCte.num_docto, false))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text173 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text173__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// The cell shows only tipo_docto, while its tag carries the full OPENDOC key. The text shown
	// and the key used to open the document are separate values.
	e.Value = ((string)(this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, true)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text173 obtiene su texto de ayuda
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text173__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// The tooltip text comes straight from tooltipdoc in the data row, so what the user sees when
	// hovering over a document is decided by the data, not by the report.
	e.Value = ((object)(this.ToString(sender, sp_conAnalisisCtaCte.tooltipdoc, false)));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text174 obtiene su etiqueta
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text174__GetTag(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
	// Builds the same OPENDOC tag as Text173, so a click on the type cell or the number cell of a
	// document leads to the same place. Any change to the field order or separator has to be made
	// in both methods.
	e.Value = ((object)(((((((("OPENDOC @ " + this.ToString(sender, sp_conAnalisisCtaCte.sistema, false)) 
			+ " @ ") 
			+ this.ToString(sender, sp_conAnalisisCtaCte.ctacte, false)) 
			+ " @ ") 
			+ this.ToString(sender, sp_conAnalisisCtaCte.tipo_docto, false)) 
			+ " @ ") 
			+ this.ToString(sender, sp_conAnalisisCtaCte.num_docto, false))));
        }
        
        /// <summary>
        /// Evento, Mediante el cual el conpoenente Text174 obtiene un valor a desplegar
        /// </summary>
        /// <param name="sender">StiText, representa al componente que tiene el evento, enviado al framework Stimulsoft</param>
        /// <param name="e">e las propiedades de valores inicializadas enviadas por el frameword para despliegue</param>
        public void Text174__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
	// Shows num_docto. The OPENDOC key behind this cell is built in Text174__GetTag.
	e.Value = ((string)(this.ToString(sender, sp_conAnalisisCtaCte.num_docto, true)));
        }
        #endregion Designer generated code
    }
}
#endregion Código generado por el diseñador de Stimulsoft Reports.NET
