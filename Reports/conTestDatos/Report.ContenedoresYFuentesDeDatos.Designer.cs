using System;
using System.Windows.Forms;

using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;

namespace Reports
{
public partial class Report : Stimulsoft.Report.StiReport
{
    /// <summary>
    /// Last step of the component setup. Pages must already exist when the band contents and page
    /// list are assigned here. The order of Pages.AddRange is the print order: unbalanced vouchers
    /// first, then accounts, current accounts, markers, items and business units.
    /// </summary>
    public void InitializeComponent5()
    {
        // Clearing before AddRange keeps a second call from duplicating the nine text components
        // inside the band.
        this.DataBand3.Components.Clear();
        this.DataBand3.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.Text64,
            this.Text65,
            this.Text66,
            this.Text67,
            this.Text68,
            this.Text69,
            this.Text70,
            this.Text71,
            this.Text72});
        // Unineg holds page header, page footer, column header and data band, in that order. The
        // header band sits before the data band it titles.
        this.Unineg.Components.Clear();
        this.Unineg.Components.AddRange(new Stimulsoft.Report.Components.StiComponent[] {
            this.PageHeaderBand1,
            this.PageFooterBand1,
            this.HeaderBand1,
            this.DataBand3});
        // Clear-then-add leaves the report with exactly these six pages, whatever was registered
        // before.
        this.Pages.Clear();
        this.Pages.AddRange(new Stimulsoft.Report.Components.StiPage[] {
            this.Descuadre,
            this.Cuenta,
            this.Ctacte,
            this.Marcas,
            this.Item,
            this.Unineg});
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_Registro_Sel).Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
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
            new Stimulsoft.Report.Dictionary.StiDataColumn("Comuna", "Comuna", "Comuna", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("nombre_fantasia", "nombre_fantasia", "nombre_fantasia", typeof(string))});
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_Registro_Sel).Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
            new Stimulsoft.Report.Dictionary.StiDataParameter("@RUTEMPRESA", 8, 0)});
        // sp_Registro_Sel gets no Type assignment, unlike the check sources added below.
        this.DataSources.Add(this.sp_Registro_Sel);
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosCuentasComprobantes).Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(long)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string))});
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosCuentasComprobantes).Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
            new Stimulsoft.Report.Dictionary.StiDataParameter("@PERIODO", 8, 0)});
        // Columns and parameters are declared before the source joins DataSources. Type is then
        // set to StoredProcedure, so the engine issues the call as a procedure rather than ad-hoc
        // SQL.
        this.DataSources.Add(this.sp_conTestDatosCuentasComprobantes);
        // The same StoredProcedure setting is repeated for each check source below. All of them
        // take only @PERIODO, declared with type code 8 and size 0.
        this.sp_conTestDatosCuentasComprobantes.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosItemComprobantes).Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(long)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("item", "item", "item", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("marca", "marca", "marca", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("itemExist", "itemExist", "itemExist", typeof(string))});
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosItemComprobantes).Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
            new Stimulsoft.Report.Dictionary.StiDataParameter("@PERIODO", 8, 0)});
        this.DataSources.Add(this.sp_conTestDatosItemComprobantes);
        this.sp_conTestDatosItemComprobantes.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosUninegPlanCuentas).Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(long)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("uni_negocio", "uni_negocio", "uni_negocio", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("marca", "marca", "marca", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("uninegExist", "uninegExist", "uninegExist", typeof(string))});
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosUninegPlanCuentas).Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
            new Stimulsoft.Report.Dictionary.StiDataParameter("@PERIODO", 8, 0)});
        this.DataSources.Add(this.sp_conTestDatosUninegPlanCuentas);
        this.sp_conTestDatosUninegPlanCuentas.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.Verdadero).Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("response", "response", "response", typeof(int))});
        // Verdadero gets no Type assignment and no parameters, matching its fixed literal select.
        this.DataSources.Add(this.Verdadero);
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosComprobanteDescuadrado).Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(long)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("debe", "debe", "debe", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("haber", "haber", "haber", typeof(decimal)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("diferencia", "diferencia", "diferencia", typeof(decimal))});
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosComprobanteDescuadrado).Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
            new Stimulsoft.Report.Dictionary.StiDataParameter("@PERIODO", 8, 0)});
        // The unbalanced-voucher source carries debe, haber and diferencia as decimal. Amounts
        // therefore keep their scale instead of being rounded to whole numbers.
        this.DataSources.Add(this.sp_conTestDatosComprobanteDescuadrado);
        this.sp_conTestDatosComprobanteDescuadrado.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosMarcasComprobante).Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(long)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("ctacte", "ctacte", "ctacte", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("marcaCtacte", "marcaCtacte", "marcaCtacte", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("errorCtacte", "errorCtacte", "errorCtacte", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("num_docto", "num_docto", "num_docto", typeof(long)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("marcaDocumento", "marcaDocumento", "marcaDocumento", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("errorDocumento", "errorDocumento", "errorDocumento", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("moneda", "moneda", "moneda", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("marcaMoneda", "marcaMoneda", "marcaMoneda", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("errorMoneda", "errorMoneda", "errorMoneda", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("analisis", "analisis", "analisis", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("marcaAnalisis", "marcaAnalisis", "marcaAnalisis", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("errorAnalisis", "errorAnalisis", "errorAnalisis", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("flujo", "flujo", "flujo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("marcaFlujo", "marcaFlujo", "marcaFlujo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("errorFlujo", "errorFlujo", "errorFlujo", typeof(int))});
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosMarcasComprobante).Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
            new Stimulsoft.Report.Dictionary.StiDataParameter("@PERIODO", 8, 0)});
        // The markers source has a value, marker and error column for each of ctacte, document,
        // currency, analysis and flow. All of them are int except num_docto, which is long, like
        // numero.
        this.DataSources.Add(this.sp_conTestDatosMarcasComprobante);
        this.sp_conTestDatosMarcasComprobante.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosCtacteComprobantes).Columns.AddRange(new Stimulsoft.Report.Dictionary.StiDataColumn[] {
            new Stimulsoft.Report.Dictionary.StiDataColumn("periodo", "periodo", "periodo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("mes", "mes", "mes", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("tipo", "tipo", "tipo", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("numero", "numero", "numero", typeof(long)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("linea", "linea", "linea", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("cuenta", "cuenta", "cuenta", typeof(string)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("ctacte", "ctacte", "ctacte", typeof(int)),
            new Stimulsoft.Report.Dictionary.StiDataColumn("ctacteExist", "ctacteExist", "ctacteExist", typeof(string))});
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosCtacteComprobantes).Parameters.AddRange(new Stimulsoft.Report.Dictionary.StiDataParameter[] {
            new Stimulsoft.Report.Dictionary.StiDataParameter("@PERIODO", 8, 0)});
        this.DataSources.Add(this.sp_conTestDatosCtacteComprobantes);
        this.sp_conTestDatosCtacteComprobantes.Type = Stimulsoft.Report.Dictionary.StiSqlSourceType.StoredProcedure;
        // Registers the connection named "ConexiónPeldarexAlremex". Every data source refers to it
        // by that exact name, sp_Registro_SelDataSource among them in its base constructor call.
        // Renaming one side without the other leaves those sources with no database to run
        // against. The connection string sets a 200-second connect timeout, separate from the 30
        // passed to each source's base constructor.
        this.Dictionary.Databases.Add(new Stimulsoft.Report.Dictionary.StiSqlDatabase("ConexiónPeldarexAlremex", "ConexiónPeldarexAlremex", @"Connect Timeout=200;Initial Catalog=CONTABILIDAD_DEMO;Integrated Security=False;Password=" + Environment.GetEnvironmentVariable("CONTABILIDAD_DB_PASSWORD") + ";User ID=" + Environment.GetEnvironmentVariable("CONTABILIDAD_DB_USER") + ";Data Source=db.example,49172;Persist Security Info=False", false));
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_Registro_Sel).Connecting += new System.EventHandler(this.Getsp_Registro_Sel_SqlCommand);
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosCuentasComprobantes).Connecting += new System.EventHandler(this.Getsp_conTestDatosCuentasComprobantes_SqlCommand);
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosItemComprobantes).Connecting += new System.EventHandler(this.Getsp_conTestDatosItemComprobantes_SqlCommand);
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosUninegPlanCuentas).Connecting += new System.EventHandler(this.Getsp_conTestDatosUninegPlanCuentas_SqlCommand);
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.Verdadero).Connecting += new System.EventHandler(this.GetVerdadero_SqlCommand);
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosComprobanteDescuadrado).Connecting += new System.EventHandler(this.Getsp_conTestDatosComprobanteDescuadrado_SqlCommand);
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosMarcasComprobante).Connecting += new System.EventHandler(this.Getsp_conTestDatosMarcasComprobante_SqlCommand);
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosCtacteComprobantes).Connecting += new System.EventHandler(this.Getsp_conTestDatosCtacteComprobantes_SqlCommand);
    }
    public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
    {
        this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel @RUTEMPRESA";
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_Registro_Sel).Parameters["@RUTEMPRESA"].ParameterValue = this.RutEmpresa;
    }
    public void Getsp_conTestDatosCuentasComprobantes_SqlCommand(object sender, System.EventArgs e)
    {
        this.sp_conTestDatosCuentasComprobantes.SqlCommand = "execute sp_conTestDatosCuentasComprobantes @PERIODO";
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosCuentasComprobantes).Parameters["@PERIODO"].ParameterValue = this.Periodo;
    }
    public void Getsp_conTestDatosItemComprobantes_SqlCommand(object sender, System.EventArgs e)
    {
        this.sp_conTestDatosItemComprobantes.SqlCommand = "execute sp_conTestDatosItemComprobantes @PERIODO";
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosItemComprobantes).Parameters["@PERIODO"].ParameterValue = this.Periodo;
    }
    public void Getsp_conTestDatosUninegPlanCuentas_SqlCommand(object sender, System.EventArgs e)
    {
        this.sp_conTestDatosUninegPlanCuentas.SqlCommand = "execute sp_conTestDatosUninegPlanCuentas @PERIODO";
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosUninegPlanCuentas).Parameters["@PERIODO"].ParameterValue = this.Periodo;
    }
    /// <summary>
    /// Verdadero takes no parameters and always yields one row with response = 1. A band bound to
    /// it prints exactly once, whatever the other sources return.
    /// </summary>
    public void GetVerdadero_SqlCommand(object sender, System.EventArgs e)
    {
        // The column alias "response" must match the single column declared for Verdadero. A
        // different alias leaves the declared column with no data behind it.
        this.Verdadero.SqlCommand = "Select 1 AS response";
    }
    public void Getsp_conTestDatosComprobanteDescuadrado_SqlCommand(object sender, System.EventArgs e)
    {
        this.sp_conTestDatosComprobanteDescuadrado.SqlCommand = "execute sp_conTestDatosComprobanteDescuadrado @PERIODO";
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosComprobanteDescuadrado).Parameters["@PERIODO"].ParameterValue = this.Periodo;
    }
    public void Getsp_conTestDatosMarcasComprobante_SqlCommand(object sender, System.EventArgs e)
    {
        this.sp_conTestDatosMarcasComprobante.SqlCommand = "execute sp_conTestDatosMarcasComprobante @PERIODO";
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosMarcasComprobante).Parameters["@PERIODO"].ParameterValue = this.Periodo;
    }
    public void Getsp_conTestDatosCtacteComprobantes_SqlCommand(object sender, System.EventArgs e)
    {
        this.sp_conTestDatosCtacteComprobantes.SqlCommand = "execute sp_conTestDatosCtacteComprobantes @PERIODO";
        ((Stimulsoft.Report.Dictionary.StiDataSource)this.sp_conTestDatosCtacteComprobantes).Parameters["@PERIODO"].ParameterValue = this.Periodo;
    }
    public partial class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
    {
        /// <summary>
        /// Binds the class to the shared connection name and to the procedure sp_Registro_Sel, with
        /// a 30-second timeout. The name must match the database registered in
        /// InitializeComponent5.
        /// </summary>
        public sp_Registro_SelDataSource() : 
                base("ConexiónPeldarexAlremex", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
        {
        }
        
        /// <summary>
        /// The typed accessors below convert the raw column value through StiReport.ChangeType with
        /// its last argument true. A column missing from the result set fails here on read, not
        /// when the query runs.
        /// </summary>
        public virtual int idcomuna
        {
            get
            {
                return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["idcomuna"], typeof(int), true)));
            }
        }
        
        public virtual string empresa
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["empresa"], typeof(string), true)));
            }
        }
        
        public virtual int rutemp
        {
            get
            {
                return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["rutemp"], typeof(int), true)));
            }
        }
        
        public virtual string digemp
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["digemp"], typeof(string), true)));
            }
        }
        
        public virtual string diremp
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["diremp"], typeof(string), true)));
            }
        }
        
        public virtual int regemp
        {
            get
            {
                return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["regemp"], typeof(int), true)));
            }
        }
        
        public virtual string ciudad
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["ciudad"], typeof(string), true)));
            }
        }
        
        public virtual string fonemp1
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["fonemp1"], typeof(string), true)));
            }
        }
        
        public virtual string faxemp1
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["faxemp1"], typeof(string), true)));
            }
        }
        
        public virtual string emaemp
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["emaemp"], typeof(string), true)));
            }
        }
        
        public virtual string giremp
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["giremp"], typeof(string), true)));
            }
        }
        
        public virtual string codigo_postal
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["codigo_postal"], typeof(string), true)));
            }
        }
        
        public virtual int codigo_actividad
        {
            get
            {
                return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["codigo_actividad"], typeof(int), true)));
            }
        }
        
        public virtual string nombre_rep
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_rep"], typeof(string), true)));
            }
        }
        
        public virtual int rut_rep
        {
            get
            {
                return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["rut_rep"], typeof(int), true)));
            }
        }
        
        public virtual string dv_rep
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["dv_rep"], typeof(string), true)));
            }
        }
        
        public virtual string giro
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["giro"], typeof(string), true)));
            }
        }
        
        public virtual string oficina_sii
        {
            get
            {
                return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["oficina_sii"], typeof(string), true)));
            }
        }
        
        /// <summary>
        /// fecha_resol comes through the same conversion into a non-nullable DateTime, so the
        /// property cannot return null.
        /// </summary>
        public virtual System.DateTime fecha_resol
        {
            get
            {
                return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true)));
            }
        }
    }
}
}
