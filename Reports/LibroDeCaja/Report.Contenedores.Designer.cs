namespace Reports
{
    using System;
    using System.Drawing.Printing;
    using Stimulsoft.Controls;
    using Stimulsoft.Base;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dictionary;

    public partial class Report : StiReport
    {
        /// <summary>
        /// Fourth part of the split component setup. It relies on every field, band and page
        /// already being created and partly set up by the earlier InitializeComponent parts.
        /// Calling it first would dereference null members.
        /// </summary>
        public void InitializeComponent4()
        {
            // Each component needs both Page and Parent. Page places it in the page's coordinate
            // space, and Parent decides which band repeats or holds it. The cells in this block
            // belong to DataBand3, so they print once per expense row.
            this.RUT_EMISOR_EGRESOS.Page = this.Page3;
            this.RUT_EMISOR_EGRESOS.Parent = this.DataBand3;
            this.RAZON_SOCIAL_EGRESOS.Page = this.Page3;
            this.RAZON_SOCIAL_EGRESOS.Parent = this.DataBand3;
            this.FECHA_OPERACION_EGRESOS.Page = this.Page3;
            this.FECHA_OPERACION_EGRESOS.Parent = this.DataBand3;
            this.MONTO_EGRESOS.Page = this.Page3;
            this.MONTO_EGRESOS.Parent = this.DataBand3;
            this.GLOSA_DE_OPERACION_EGRESOS.Page = this.Page3;
            this.GLOSA_DE_OPERACION_EGRESOS.Parent = this.DataBand3;
            this.TIPO_DOCUMENTO_EGRESOS.Page = this.Page3;
            this.TIPO_DOCUMENTO_EGRESOS.Parent = this.DataBand3;
            this.PAGADOS_ADEUDADOS.Page = this.Page3;
            this.PAGADOS_ADEUDADOS.Parent = this.DataBand3;
            // The footer's parent is the page, not DataBand3. The page holds it beside the data
            // band, so it prints once after the last expense row and not after each one.
            this.FooterBand3.Page = this.Page3;
            this.FooterBand3.Parent = this.Page3;
            // The underscore-prefixed component is the fixed caption, and the same name without
            // the underscore is the computed value beside it. Both must share FooterBand3, or the
            // label and its figure end up in different places.
            this._TOTAL_EGRESOS_PERCIBIDOS.Page = this.Page3;
            this._TOTAL_EGRESOS_PERCIBIDOS.Parent = this.FooterBand3;
            this.TOTAL_EGRESOS_PERCIBIDOS.Page = this.Page3;
            this.TOTAL_EGRESOS_PERCIBIDOS.Parent = this.FooterBand3;
            this._CANTIDAD_DOCUMENTOS_EGRESOS.Page = this.Page3;
            this._CANTIDAD_DOCUMENTOS_EGRESOS.Parent = this.FooterBand3;
            this.CANTIDAD_DOCUMENTOS_EGRESOS.Page = this.Page3;
            this.CANTIDAD_DOCUMENTOS_EGRESOS.Parent = this.FooterBand3;
            this.HorizontalLinePrimitive3.Page = this.Page3;
            this.HorizontalLinePrimitive3.Parent = this.FooterBand3;
            // Band and page render events are wired here and not in the designer sections, so the
            // handlers fire for every render of the built report. The order of the += lines does
            // not matter. What matters is that each handler is attached exactly once, because
            // running this method again would attach duplicates and fire each handler twice.
            this.DataBand2.BeginRender += new System.EventHandler(this.DataBand2__BeginRender);
            this.Page2.ColumnBeginRender += new System.EventHandler(this.Page2__ColumnBeginRender);
            this.DataBand3.BeginRender += new System.EventHandler(this.DataBand3__BeginRender);
            this.DataBand2.EndRender += new System.EventHandler(this.DataBand2__EndRender);
            this.Page2.ColumnEndRender += new System.EventHandler(this.Page2__ColumnEndRender);
            this.Page2.EndRender += new System.EventHandler(this.Page2__EndRender);
            this.DataBand3.EndRender += new System.EventHandler(this.DataBand3__EndRender);
            this.DataBand2.Rendering += new System.EventHandler(this.DataBand2__Rendering);
            this.DataBand1.Rendering += new System.EventHandler(this.DataBand1__Rendering);
            this.DataBand3.Rendering += new System.EventHandler(this.DataBand3__Rendering);
            // Runs once the whole report has finished rendering, after all three pages and their
            // footers. Logic that needs final totals across pages belongs here, not in a band
            // event.
            this.EndRender += new System.EventHandler(this.ReportWordsToEnd__EndRender);
            // Each summary field evaluates through its aggregate object, so every Sum or Count a
            // footer shows must be in this array. One left out is not tracked during rendering,
            // and its total would not be computed. Keep the entries in step with the aggregate
            // fields declared for the three footers.
            this.AggregateFunctions = new object[] {
                    this.TOT_MONTO_FLUJO_INGRESOS_Sum,
                    this.TOT_MONTO_FLUJO_EGRESOS_Sum,
                    this.SALDO_FLUJO_CAJA_Sum1,
                    this.SALDO_FLUJO_CAJA_Sum2,
                    this.TOTAL_INGRESOS_Sum,
                    this.TOTAL_EGRESOS_Sum,
                    this.RESULTADOS_Sum1,
                    this.RESULTADOS_Sum2,
                    this.TOTAL_INGRESOS_PERCIBIDOS_Sum,
                    this.CANTIDAD_DOCUMENTOS_INGRESOS_Count,
                    this.TOTAL_EGRESOS_PERCIBIDOS_Sum,
                    this.CANTIDAD_DOCUMENTOS_EGRESOS_Count};
            // Clear before AddRange so a second call rebuilds the child list rather than appending
            // duplicate components. The same pattern repeats for every container below.
            this.PageHeaderBand1.Components.Clear();
            this.PageHeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text5,
                    this.Text6,
                    this.Text99,
                    this.Text35,
                    this.Text37,
                    this.Text38,
                    this.Text46,
                    this.Text43,
                    this.Text3,
                    this.Text25,
                    this.Text27,
                    this.Text322,
                    this.Text333,
                    this.Text28});
            this.PageFooterBand1.Components.Clear();
            this.PageFooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text36,
                    this.Text26});
            this.HeaderBand2.Components.Clear();
            this.HeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this._FECHA_OP,
                    this._RUT_EMISOR,
                    this._GLOSA,
                    this._NRO,
                    this._PERIODO,
                    this._TIPO_OPERACION,
                    this._FOLIO,
                    this._TIPO_DOCTO,
                    this._MONTO_TOTAL,
                    this._MONTO_AFECTO});
            this.DataBand2.Components.Clear();
            this.DataBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.PERIODO,
                    this.TIPO_OPERACION,
                    this.FOLIO,
                    this.TIPO_DOCTO,
                    this.NRO,
                    this.FECHA_OP,
                    this.RUT_EMISOR,
                    this.GLOSA_MOVIMIENTO,
                    this.MONTO_TOTAL,
                    this.MONTO_AFECTO});
            this.FooterBand2.Components.Clear();
            this.FooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this._FLUJO_INGRESOS_EGRESOS,
                    this._TOT_MONTO_FLUJO_INGRESOS,
                    this._TOT_MONTO_FLUJO_EGRESOS,
                    this._SALDO_FLUJO_CAJA,
                    this._MONTOS_AFECTAN_BASE_IMPONIBLE,
                    this._TOTAL_INGRESOS,
                    this._TOTAL_EGRESOS,
                    this._RESULTADOS,
                    this.TOT_MONTO_FLUJO_INGRESOS,
                    this.TOT_MONTO_FLUJO_EGRESOS,
                    this.SALDO_FLUJO_CAJA,
                    this.TOTAL_INGRESOS,
                    this.TOTAL_EGRESOS,
                    this.RESULTADOS,
                    this.HorizontalLinePrimitive2});
            // A page lists its bands in this order: page header, page footer, column header, data
            // band, then footer. The engine lays the bands out by type, so the page header and
            // page footer still land at the top and bottom. The data band must appear between its
            // header and footer for the totals to follow the rows.
            this.Page1.Components.Clear();
            this.Page1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.PageHeaderBand1,
                    this.PageFooterBand1,
                    this.HeaderBand2,
                    this.DataBand2,
                    this.FooterBand2});
            this.PageHeaderBand2.Components.Clear();
            this.PageHeaderBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text9,
                    this.Text10,
                    this.Text13,
                    this.Text14,
                    this.Text15,
                    this.Text16,
                    this.Text11,
                    this.Text12,
                    this.Text1,
                    this.Text2,
                    this.Text4,
                    this.Text7,
                    this.Text8,
                    this.Text29});
            this.PageFooterBand2.Components.Clear();
            this.PageFooterBand2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text105,
                    this.Text106});
            this.HeaderBand1.Components.Clear();
            this.HeaderBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this._PERCIBIDOS_POR_COBRAR,
                    this._REGISTRO_OPERACIONES_INGRESOS,
                    this._MONTO_INGRESOS,
                    this._GLOSA_OPERACION_INGRESOS,
                    this._CORRELATIVO_INGRESOS,
                    this._N_DOCUMENTO_INGRESOS,
                    this._TIPO_DOCUMENTO_INGRESOS,
                    this._RUT_RECEPTOR,
                    this._INGRESOS,
                    this._RAZON_SOCIAL_INGRESOS,
                    this._FECHA_OPERACION_INGRESOS});
            this.DataBand1.Components.Clear();
            this.DataBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.CORRELATIVO_INGRESOS,
                    this.N__DOCUMENTO,
                    this.TIPO_DOCUMENTO_INGRESOS,
                    this.RUT_RECEPTOR,
                    this.RAZON_SOCIAL_INGRESOS,
                    this.FECHA_OPERACION_INGRESOS,
                    this.PERCIBIDOS_COBRAR,
                    this.MONTO_INGRESOS,
                    this.GLOSA_DE_OPERACION_INGRESOS});
            this.FooterBand1.Components.Clear();
            this.FooterBand1.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this._TOTAL_INGRESOS_PERCIBIDOS,
                    this.TOTAL_INGRESOS_PERCIBIDOS,
                    this._CANTIDAD_DOCUMENTOS_INGRESOS,
                    this.CANTIDAD_DOCUMENTOS_INGRESOS,
                    this.HorizontalLinePrimitive1});
            this.Page2.Components.Clear();
            this.Page2.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.PageHeaderBand2,
                    this.PageFooterBand2,
                    this.HeaderBand1,
                    this.DataBand1,
                    this.FooterBand1});
            this.PageHeaderBand3.Components.Clear();
            this.PageHeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text77,
                    this.Text78,
                    this.Text81,
                    this.Text82,
                    this.Text83,
                    this.Text84,
                    this.Text79,
                    this.Text80,
                    this.Text72,
                    this.Text73,
                    this.Text74,
                    this.Text75,
                    this.Text76,
                    this.Text120});
            this.PageFooterBand3.Components.Clear();
            this.PageFooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.Text107,
                    this.Text108});
            this.HeaderBand3.Components.Clear();
            this.HeaderBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this._PAGOS_ADEUDADOS,
                    this._REGISTRO_OPERACIONES_EGRESOS,
                    this._MONTO_EGRESOS,
                    this._GLOSA_OPERACION_EGRESOS,
                    this._CORRELATIVO_EGRESOS,
                    this._N_DOCUMENTO_EGRESOS,
                    this._TIPO_DOCUMENTO_EGRESOS,
                    this._RUT_EMISOR_EGRESOS,
                    this._EGRESOS,
                    this._RAZON_SOCIAL_EGRESOS,
                    this._FECHA_OPERACION_EGRESOS});
            this.DataBand3.Components.Clear();
            this.DataBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.CORRELATIVO_EGRESOS,
                    this.N__DOCTO,
                    this.RUT_EMISOR_EGRESOS,
                    this.RAZON_SOCIAL_EGRESOS,
                    this.FECHA_OPERACION_EGRESOS,
                    this.MONTO_EGRESOS,
                    this.GLOSA_DE_OPERACION_EGRESOS,
                    this.TIPO_DOCUMENTO_EGRESOS,
                    this.PAGADOS_ADEUDADOS});
            this.FooterBand3.Components.Clear();
            this.FooterBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this._TOTAL_EGRESOS_PERCIBIDOS,
                    this.TOTAL_EGRESOS_PERCIBIDOS,
                    this._CANTIDAD_DOCUMENTOS_EGRESOS,
                    this.CANTIDAD_DOCUMENTOS_EGRESOS,
                    this.HorizontalLinePrimitive3});
            this.Page3.Components.Clear();
            this.Page3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
                    this.PageHeaderBand3,
                    this.PageFooterBand3,
                    this.HeaderBand3,
                    this.DataBand3,
                    this.FooterBand3});
            // Page order sets the printed order. Page1 holds the monthly cash-flow summary, Page2
            // the income register (DataBand1), and Page3 the expense register (DataBand3).
            // Reordering the list reorders the output.
            this.Pages.Clear();
            this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
                    this.Page1,
                    this.Page2,
                    this.Page3});
            // Column names must match what the procedure returns exactly, including the spaces and
            // slash, such as "percibos/por cobrar". The declared CLR types must also fit the
            // returned values, or binding a row fails at run time. Expressions refer to these
            // names as written.
            this.sp_conLibro_Caja.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("correlativo", "correlativo", "correlativo", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("n de documento", "n de documento", "n de documento", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Desdocsii", "Desdocsii", "Desdocsii", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut receptor", "rut receptor", "rut receptor", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("razon social", "razon social", "razon social", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha operacion", "fecha operacion", "fecha operacion", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("percibos/por cobrar", "percibos/por cobrar", "percibos/por cobrar", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("monto", "monto", "monto", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Tipo_Compra", "Tipo_Compra", "Tipo_Compra", typeof(string))});
            // Parameter names must match the procedure's declared parameters. Their values are
            // filled in by the matching Connecting handler registered at the end of this method.
            this.sp_conLibro_Caja.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecini", 31, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecfin", 31, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@proveedor", 8, 0)});
            // The source is added to the dictionary before its Type is set. Type only decides
            // whether the command is run as a stored procedure or as text, so it just has to be
            // set before the report connects.
            this.DataSources.Add(this.sp_conLibro_Caja);
            // As a stored procedure the command text is the procedure name, and parameters are
            // passed by name instead of being embedded in SQL.
            this.sp_conLibro_Caja.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // Company header data such as name, tax id, address and business line comes from this
            // source. It takes only the company identifier, so it returns the same rows for every
            // page.
            this.sp_Registro_Sel.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("idcomuna", "idcomuna", "idcomuna", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("empresa", "empresa", "empresa", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rutemp", "rutemp", "rutemp", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("digemp", "digemp", "digemp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("diremp", "diremp", "diremp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("regemp", "regemp", "regemp", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("ciudad", "ciudad", "ciudad", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fonemp1", "fonemp1", "fonemp1", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("faxemp1", "faxemp1", "faxemp1", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("emaemp", "emaemp", "emaemp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("giremp", "giremp", "giremp", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_postal", "codigo_postal", "codigo_postal", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("codigo_actividad", "codigo_actividad", "codigo_actividad", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_rep", "nombre_rep", "nombre_rep", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut_rep", "rut_rep", "rut_rep", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("dv_rep", "dv_rep", "dv_rep", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("giro", "giro", "giro", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("oficina_sii", "oficina_sii", "oficina_sii", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol", "fecha_resol", "fecha_resol", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol", "numero_resol", "numero_resol", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("observaciones", "observaciones", "observaciones", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut_firmante", "rut_firmante", "rut_firmante", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha_resol_bol", "fecha_resol_bol", "fecha_resol_bol", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("numero_resol_bol", "numero_resol_bol", "numero_resol_bol", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_Acepta", "nombre_Acepta", "nombre_Acepta", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("pais", "pais", "pais", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("num_legal", "num_legal", "num_legal", typeof(string))});
            // One parameter, @RutEmpresa, which selects the company record shown in the page
            // headers.
            this.sp_Registro_Sel.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@RutEmpresa", 8, 0)});
            this.DataSources.Add(this.sp_Registro_Sel);
            this.sp_Registro_Sel.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // This source feeds the monthly summary on Page1. It carries separate Monto_Ingreso
            // and Monto_Egreso columns, so the income and expense flow totals can be summed
            // independently, and monto_afecto feeds the taxable-base totals. Its date parameters
            // use a different type code than the other two register procedures. Keep each code
            // matching what its own procedure expects.
            this.sp_conLibroDeCaja.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("correlativo", "correlativo", "correlativo", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_operacion", "tipo_operacion", "tipo_operacion", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("FOLIO", "FOLIO", "FOLIO", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_docto", "tipo_docto", "tipo_docto", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut proveedor", "rut proveedor", "rut proveedor", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha operacion", "fecha operacion", "fecha operacion", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("monto_total", "monto_total", "monto_total", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("monto_afecto", "monto_afecto", "monto_afecto", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Monto_Ingreso", "Monto_Ingreso", "Monto_Ingreso", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Monto_Egreso", "Monto_Egreso", "Monto_Egreso", typeof(decimal))});
            this.sp_conLibroDeCaja.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecini", 4, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecfin", 4, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@proveedor", 8, 0)});
            this.DataSources.Add(this.sp_conLibroDeCaja);
            this.sp_conLibroDeCaja.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // This is the expense source behind DataBand3. Its tipo_docto is an int, while the
            // summary source types tipo_docto as a string. Expressions that compare or format this
            // column must treat the two as different types.
            this.sp_conLibroDeCaja_Egreso.Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
                    new Stimulsoft.Report.Dictionary.StiDataColumn("correlativo", "correlativo", "correlativo", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("num_docto", "num_docto", "num_docto", typeof(long)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("tipo_docto", "tipo_docto", "tipo_docto", typeof(int)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("rut emisor", "rut emisor", "rut emisor", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("razon social", "razon social", "razon social", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("fecha operacion", "fecha operacion", "fecha operacion", typeof(System.DateTime)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("monto", "monto", "monto", typeof(decimal)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("glosa_linea", "glosa_linea", "glosa_linea", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Desdocsii", "Desdocsii", "Desdocsii", typeof(string)),
                    new Stimulsoft.Report.Dictionary.StiDataColumn("Saldo", "Saldo", "Saldo", typeof(string))});
            // Same parameter names as the income register procedure. The Connecting handler for
            // this source supplies its values separately, so the two registers can be driven by
            // the same date range.
            this.sp_conLibroDeCaja_Egreso.Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecini", 31, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@fecfin", 31, 0),
                    new Stimulsoft.Report.Dictionary.StiDataParameter("@proveedor", 8, 0)});
            this.DataSources.Add(this.sp_conLibroDeCaja_Egreso);
            this.sp_conLibroDeCaja_Egreso.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
            // The database is registered under this name, and every SQL source in the dictionary
            // resolves its connection by that name. Renaming it here without renaming it on the
            // sources leaves them without a connection. The connection string is built by
            // concatenation across two lines, so any edit must keep the pieces joined into one
            // valid string.
            this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPeldarex", "ConexiónPeldarex", "Integrated Security=False;Data Source=dbserver.example,49172;Initial Catalog=" +
                        "CATALOGO_EJEMPLO;Persist Security Info=False", false));
            // These Connecting handlers build each procedure's SQL command just before it opens.
            // Registering them after the database is added means that when a source connects, its
            // connection name already resolves. Each source needs its own handler, or it runs
            // without the command text and parameter values that handler supplies.
            this.sp_conLibro_Caja.Connecting += new System.EventHandler(this.Getsp_conLibro_Caja_SqlCommand);
            this.sp_Registro_Sel.Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
            this.sp_conLibroDeCaja.Connecting += new System.EventHandler(this.Getsp_conLibroDeCaja_SqlCommand);
            this.sp_conLibroDeCaja_Egreso.Connecting += new System.EventHandler(this.Getsp_conLibroDeCaja_Egreso_SqlCommand);
        }
    }
}
