/*
 * Defines the SQL-backed data sources of a Stimulsoft report and the handlers that give each one
 * its stored-procedure call. Each nested data source class starts with an empty command text. The
 * matching Get..._SqlCommand method on the report then writes an "execute" statement into that
 * source and copies report values into its named parameters. Three of the sources take the same
 * fecini, fecfin and proveedor values, so one set of report values filters all three result sets;
 * the fourth is keyed only by RutEmpresa. Rows are read through typed properties that fetch a
 * column by name and convert it with StiReport.ChangeType.
 */
namespace Reports
{
    using System;
    
    
    public partial class Report : Stimulsoft.Report.StiReport
    {
        
        /// <summary>
        /// Builds the call for the sp_conLibro_Caja source. It sets the command text, then binds
        /// its three named parameters from the report's fecini, fecfin and proveedor members.
        /// Neither sender nor e is read, so the outcome depends only on those members when the
        /// method runs.
        /// </summary>
        public void Getsp_conLibro_Caja_SqlCommand(object sender, System.EventArgs e)
        {
            // The placeholders in this string must use the same names as the parameter keys set
            // below. Renaming one side without the other leaves a placeholder with no bound value.
            this.sp_conLibro_Caja.SqlCommand = "execute sp_conLibro_Caja @fecini , @fecfin , @proveedor";
            // Parameters are looked up by key, so "@fecini" must already exist in this source's
            // parameter collection. The value is copied when this line runs, so a later change to
            // fecini is not seen until the method runs again.
            this.sp_conLibro_Caja.Parameters["@fecini"].ParameterValue = fecini;
            this.sp_conLibro_Caja.Parameters["@fecfin"].ParameterValue = fecfin;
            this.sp_conLibro_Caja.Parameters["@proveedor"].ParameterValue = proveedor;
        }
        
        /// <summary>
        /// Builds the call for sp_Registro_Sel. It is the only source here that takes a single
        /// parameter, RutEmpresa, instead of the date and proveedor trio.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // With execute and unnamed arguments, the procedure receives the values by position,
            // so this single placeholder fills the procedure's first parameter.
            this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel @RutEmpresa";
            this.sp_Registro_Sel.Parameters["@RutEmpresa"].ParameterValue = RutEmpresa;
        }
        
        /// <summary>
        /// Follows the same steps as the sp_conLibro_Caja handler, for sp_conLibroDeCaja. Both read
        /// the same three report members, so when both run they see the same fecini, fecfin and
        /// proveedor values.
        /// </summary>
        public void Getsp_conLibroDeCaja_SqlCommand(object sender, System.EventArgs e)
        {
            // Differs from the other strings only in spacing around the commas, which SQL ignores.
            // The order here is the order in which the procedure receives the values, by position.
            this.sp_conLibroDeCaja.SqlCommand = "execute sp_conLibroDeCaja @fecini, @fecfin , @proveedor";
            this.sp_conLibroDeCaja.Parameters["@fecini"].ParameterValue = fecini;
            this.sp_conLibroDeCaja.Parameters["@fecfin"].ParameterValue = fecfin;
            this.sp_conLibroDeCaja.Parameters["@proveedor"].ParameterValue = proveedor;
        }
        
        /// <summary>
        /// Binds the egreso source to the same three report members. The date range and proveedor
        /// filter given to the two libro sources therefore also apply here.
        /// </summary>
        public void Getsp_conLibroDeCaja_Egreso_SqlCommand(object sender, System.EventArgs e)
        {
            // Order matters because the arguments are positional: the procedure gets @fecini
            // first, @fecfin second and @proveedor third. Swapping two placeholders would swap the
            // values the procedure sees, even though the parameter keys below would still be
            // correct.
            this.sp_conLibroDeCaja_Egreso.SqlCommand = "execute sp_conLibroDeCaja_Egreso @fecini, @fecfin, @proveedor";
            this.sp_conLibroDeCaja_Egreso.Parameters["@fecini"].ParameterValue = fecini;
            this.sp_conLibroDeCaja_Egreso.Parameters["@fecfin"].ParameterValue = fecfin;
            this.sp_conLibroDeCaja_Egreso.Parameters["@proveedor"].ParameterValue = proveedor;
        }
        
        /// <summary>
        /// Typed view over the rows returned by sp_conLibro_Caja. Each property reads one column of
        /// the current row by its exact column name and converts it, so renaming a column in the
        /// procedure breaks only the matching property.
        /// </summary>
        public class sp_conLibro_CajaDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// Passes the connection name, the source name and alias, and an empty command text.
            /// That text is filled later by Getsp_conLibro_Caja_SqlCommand, so the source has no
            /// query until that handler has run.
            /// </summary>
            public sp_conLibro_CajaDataSource() : 
                    base("ConexiónPeldarex", "sp_conLibro_Caja", "sp_conLibro_Caja", "", true, false, 30)
            {
            }
            
            public virtual long correlativo
            {
                get
                {
                    // ChangeType converts the raw column value to long, and the cast then unboxes
                    // the result. For example, a value of 42 held as a 32-bit integer comes back
                    // as 42L.
                    return ((long)(Stimulsoft.Report.StiReport.ChangeType(this["correlativo"], typeof(long), true)));
                }
            }
            
            public virtual long n_de_documento
            {
                get
                {
                    // The property name uses underscores, but the lookup keeps the column's spaced
                    // name "n de documento". The indexer key, not the property name, must match
                    // the result set.
                    return ((long)(Stimulsoft.Report.StiReport.ChangeType(this["n de documento"], typeof(long), true)));
                }
            }
            
            public virtual string Desdocsii
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["Desdocsii"], typeof(string), true)));
                }
            }
            
            public virtual string rut_receptor
            {
                get
                {
                    // The key is "rut receptor", with a space. The egreso source reads "rut
                    // emisor" at the same position in its row type.
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["rut receptor"], typeof(string), true)));
                }
            }
            
            public virtual string razon_social
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["razon social"], typeof(string), true)));
                }
            }
            
            public virtual System.DateTime fecha_operacion
            {
                get
                {
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha operacion"], typeof(System.DateTime), true)));
                }
            }
            
            public virtual string percibos_por_cobrar
            {
                get
                {
                    // The column name contains a slash and spaces, which a C# identifier cannot
                    // hold. The property joins the words with underscores, while the indexer keeps
                    // the raw name.
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["percibos/por cobrar"], typeof(string), true)));
                }
            }
            
            public virtual decimal monto
            {
                get
                {
                    // Amounts are converted to decimal rather than a binary floating type, so
                    // values such as 0.10 are held exactly and sums do not drift.
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["monto"], typeof(decimal), true)));
                }
            }
            
            public virtual string glosa_linea
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["glosa_linea"], typeof(string), true)));
                }
            }
            
            public virtual string Tipo_Compra
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["Tipo_Compra"], typeof(string), true)));
                }
            }
        }
        
        /// <summary>
        /// Typed view over the rows that sp_Registro_Sel returns for RutEmpresa. It mixes int,
        /// string and DateTime columns, and each must hold a value that ChangeType can convert to
        /// the declared type.
        /// </summary>
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// Same constructor pattern and connection name as the other sources. The empty command
            /// text is supplied by Getsp_Registro_Sel_SqlCommand.
            /// </summary>
            public sp_Registro_SelDataSource() : 
                    base("ConexiónPeldarex", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }
            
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
            
            /// <summary>
            /// rutemp is converted to int, while digemp, read next, is a string. They are separate
            /// columns, so any display that joins them must do so outside this class.
            /// </summary>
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
            
            /// <summary>
            /// Read as int, like rutemp. The matching dv_rep string below is a separate column.
            /// </summary>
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
            
            public virtual System.DateTime fecha_resol
            {
                get
                {
                    // fecha_resol and numero_resol form one pair. fecha_resol_bol and
                    // numero_resol_bol, further down, are read independently from their own
                    // columns.
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true)));
                }
            }
            
            public virtual int numero_resol
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["numero_resol"], typeof(int), true)));
                }
            }
            
            public virtual string observaciones
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["observaciones"], typeof(string), true)));
                }
            }
            
            public virtual string nombre_fantasia
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Comuna is read by name as a string. It is separate from the numeric idcomuna column
            /// at the top of this class.
            /// </summary>
            public virtual string Comuna
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["Comuna"], typeof(string), true)));
                }
            }
            
            public virtual string rut_firmante
            {
                get
                {
                    // Unlike rutemp and rut_rep, this value is read as a string, so it is never
                    // converted to a number.
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["rut_firmante"], typeof(string), true)));
                }
            }
            
            public virtual System.DateTime fecha_resol_bol
            {
                get
                {
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol_bol"], typeof(System.DateTime), true)));
                }
            }
            
            public virtual int numero_resol_bol
            {
                get
                {
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["numero_resol_bol"], typeof(int), true)));
                }
            }
            
            public virtual string nombre_Acepta
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_Acepta"], typeof(string), true)));
                }
            }
            
            public virtual string pais
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["pais"], typeof(string), true)));
                }
            }
            
            public virtual string num_legal
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["num_legal"], typeof(string), true)));
                }
            }
        }
        
        /// <summary>
        /// Typed view over sp_conLibroDeCaja rows. Unlike sp_conLibro_Caja, it exposes separate
        /// Monto_Ingreso and Monto_Egreso columns alongside monto_total and monto_afecto, all as
        /// decimal.
        /// </summary>
        public class sp_conLibroDeCajaDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// The empty command text passed here is supplied later by
            /// Getsp_conLibroDeCaja_SqlCommand, which also binds the shared date and proveedor
            /// values.
            /// </summary>
            public sp_conLibroDeCajaDataSource() : 
                    base("ConexiónPeldarex", "sp_conLibroDeCaja", "sp_conLibroDeCaja", "", true, false, 30)
            {
            }
            
            public virtual long correlativo
            {
                get
                {
                    return ((long)(Stimulsoft.Report.StiReport.ChangeType(this["correlativo"], typeof(long), true)));
                }
            }
            
            public virtual int periodo
            {
                get
                {
                    // periodo is converted to int, so a column value such as 202401 is read as the
                    // number 202401, not as a date.
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["periodo"], typeof(int), true)));
                }
            }
            
            public virtual string tipo_operacion
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["tipo_operacion"], typeof(string), true)));
                }
            }
            
            public virtual long FOLIO
            {
                get
                {
                    // The key "FOLIO" is upper case and must match the column name as the
                    // procedure returns it.
                    return ((long)(Stimulsoft.Report.StiReport.ChangeType(this["FOLIO"], typeof(long), true)));
                }
            }
            
            public virtual string tipo_docto
            {
                get
                {
                    // Here tipo_docto is read as a string, while the egreso source reads a column
                    // of the same name as int. The two properties belong to different classes and
                    // return different types.
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["tipo_docto"], typeof(string), true)));
                }
            }
            
            public virtual string rut_proveedor
            {
                get
                {
                    // The lookup uses "rut proveedor", with a space, while the property replaces
                    // the space with an underscore.
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["rut proveedor"], typeof(string), true)));
                }
            }
            
            public virtual System.DateTime fecha_operacion
            {
                get
                {
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha operacion"], typeof(System.DateTime), true)));
                }
            }
            
            public virtual string glosa_linea
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["glosa_linea"], typeof(string), true)));
                }
            }
            
            public virtual decimal monto_total
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["monto_total"], typeof(decimal), true)));
                }
            }
            
            public virtual decimal monto_afecto
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["monto_afecto"], typeof(decimal), true)));
                }
            }
            
            public virtual decimal Monto_Ingreso
            {
                get
                {
                    // Monto_Ingreso and Monto_Egreso are read as two separate columns. Any balance
                    // built from them must be computed outside this class.
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["Monto_Ingreso"], typeof(decimal), true)));
                }
            }
            
            public virtual decimal Monto_Egreso
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["Monto_Egreso"], typeof(decimal), true)));
                }
            }
        }
        
        /// <summary>
        /// Typed view over sp_conLibroDeCaja_Egreso rows, the third source filtered by fecini,
        /// fecfin and proveedor. It shares correlativo, razon_social, fecha_operacion, monto,
        /// glosa_linea and Desdocsii with sp_conLibro_Caja. Instead of "n de documento" and "rut
        /// receptor", it reads num_docto and "rut emisor".
        /// </summary>
        public class sp_conLibroDeCaja_EgresoDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            
            /// <summary>
            /// The empty command text passed here is filled by
            /// Getsp_conLibroDeCaja_Egreso_SqlCommand before the source is queried.
            /// </summary>
            public sp_conLibroDeCaja_EgresoDataSource() : 
                    base("ConexiónPeldarex", "sp_conLibroDeCaja_Egreso", "sp_conLibroDeCaja_Egreso", "", true, false, 30)
            {
            }
            
            public virtual long correlativo
            {
                get
                {
                    return ((long)(Stimulsoft.Report.StiReport.ChangeType(this["correlativo"], typeof(long), true)));
                }
            }
            
            public virtual long num_docto
            {
                get
                {
                    // num_docto is read as long. In sp_conLibro_Caja the comparable value comes
                    // from the spaced column "n de documento".
                    return ((long)(Stimulsoft.Report.StiReport.ChangeType(this["num_docto"], typeof(long), true)));
                }
            }
            
            public virtual int tipo_docto
            {
                get
                {
                    // Converted to int here, unlike the string tipo_docto of sp_conLibroDeCaja. A
                    // non-numeric value in this column would not convert to int.
                    return ((int)(Stimulsoft.Report.StiReport.ChangeType(this["tipo_docto"], typeof(int), true)));
                }
            }
            
            public virtual string rut_emisor
            {
                get
                {
                    // The key keeps the space in "rut emisor". The property name replaces it with
                    // an underscore.
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["rut emisor"], typeof(string), true)));
                }
            }
            
            public virtual string razon_social
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["razon social"], typeof(string), true)));
                }
            }
            
            public virtual System.DateTime fecha_operacion
            {
                get
                {
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha operacion"], typeof(System.DateTime), true)));
                }
            }
            
            public virtual decimal monto
            {
                get
                {
                    return ((decimal)(Stimulsoft.Report.StiReport.ChangeType(this["monto"], typeof(decimal), true)));
                }
            }
            
            public virtual string glosa_linea
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["glosa_linea"], typeof(string), true)));
                }
            }
            
            public virtual string Desdocsii
            {
                get
                {
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["Desdocsii"], typeof(string), true)));
                }
            }
            
            public virtual string Saldo
            {
                get
                {
                    // Saldo is read as a string, not as a decimal like monto, so it must be
                    // converted again before it can be added or compared as a number.
                    return ((string)(Stimulsoft.Report.StiReport.ChangeType(this["Saldo"], typeof(string), true)));
                }
            }
        }
    }
}
