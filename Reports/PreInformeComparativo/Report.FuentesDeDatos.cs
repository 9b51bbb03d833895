/*
 * Builds the SQL text for each report data source at run time and declares typed row readers for
 * the columns those sources return. Each Get..._SqlCommand method has an event-handler signature.
 * Whenever it runs, it overwrites the SqlCommand of one source with text built from current report
 * values such as periodo, GrupoI, GrupoF, mes, UniNegIni, UnidadFin, Sucursales and RutEmpresa.
 * Input values reach the SQL as quoted literals, built by SqlLiteral or, for sp_Registro_Sel, by
 * the same quoting done inline; the preCargaValores source also takes named parameters. The nested
 * StiSqlSource subclasses bind to the CONECCIONAPRIXUS connection and expose one property per
 * result column, read by name from the current row and converted to the declared type.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data.Sql;
using System.Data.SqlClient;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using Stimulsoft.Base;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Sets the command that runs sp_Registro_Sel, passing the company value only when there is
        /// one. Example: a value of 123 gives "execute sp_Registro_Sel '123'", while a null or
        /// empty value gives the bare "execute sp_Registro_Sel " with no argument at all.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // RutEmpresa is turned into text first, so the emptiness test below works on its
            // string form rather than on the raw value.
            string rut = this.ToString(RutEmpresa);
            // SqlLiteral is not used here because it would turn an empty value into '' and pass an
            // empty-string argument; the conditional leaves the argument out instead. Single
            // quotes inside the value are doubled, just as SqlLiteral does.
            this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel " + (string.IsNullOrEmpty(rut) ? "" : "'" + rut.Replace("'", "''") + "'");
        }
        /// <summary>
        /// Turns any string into a T-SQL string literal by wrapping it in single quotes and
        /// doubling each embedded quote, so the value cannot close the literal early. Examples: a'b
        /// becomes 'a''b', 42 becomes '42', and both null and the empty string become ''. Every
        /// command builder in this class except the sp_Registro_Sel one sends its input values
        /// through here.
        /// </summary>
        private static string SqlLiteral(string value)
        {
            // The null-coalescing step keeps Replace from being called on a null reference, which
            // is how null ends up as the empty literal.
            return "'" + (value ?? "").Replace("'", "''") + "'";
        }
        /// <summary>
        /// Builds the lookup for the starting business unit from UniNegIni, selecting id and
        /// description from conUnidadNegocio for that one id.
        /// </summary>
        public void GetDatosUnidadIni_SqlCommand(object sender, System.EventArgs e)
        {
            // The id is compared with a quoted literal, so a value of 5 yields "where idUniNeg
            // ='5'"; a null or empty UniNegIni yields "where idUniNeg =''".
            this.DatosUnidadIni.SqlCommand = "SELECT conUnidadNegocio.idUniNeg, conUnidadNegocio.descripcion\r\nFROM conUnidadNegocio where idUniNeg =" + SqlLiteral(this.ToString(UniNegIni));
        }
        /// <summary>
        /// Same lookup as the starting unit but driven by UnidadFin. Both queries must keep the
        /// columns idUniNeg and descripcion, because DatosUnidadIniDataSource and
        /// DatosUnidadFinDataSource read exactly those names.
        /// </summary>
        public void GetDatosUnidadFin_SqlCommand(object sender, System.EventArgs e)
        {
            // Only the input variable and the target source differ from the starting-unit query; a
            // UnidadFin of 7 produces "where idUniNeg ='7'".
            this.DatosUnidadFin.SqlCommand = "SELECT conUnidadNegocio.idUniNeg, conUnidadNegocio.descripcion\r\nFROM conUnidadNegocio where idUniNeg =" + SqlLiteral(this.ToString(UnidadFin));
        }
        /// <summary>
        /// Fills the business-unit list with every row of conUnidadNegocio plus an extra choice
        /// coded 0 and labelled TODAS. No report value is read, so each run sends the same text.
        /// </summary>
        public void GetUnidadesNegocio_SqlCommand(object sender, System.EventArgs e)
        {
            // The first branch's aliases, idUniNeg and descripcion, name the result columns that
            // UnidadesNegocioDataSource reads. Both branches must produce two columns, and UNION
            // drops exact duplicates, so a table row 0 labelled TODAS would appear only once.
            this.UnidadesNegocio.SqlCommand = "SELECT 0 as idUniNeg, 'TODAS' as descripcion\r\nUNION\r\nSELECT idUniNeg, descripcion\r\nFROM conUnidadNegocio";
        }
        /// <summary>
        /// Fills the branch list from priSucursales with an extra row coded 0 and named TODAS,
        /// using the same UNION pattern as the business-unit list.
        /// </summary>
        public void GetpriSucursales_SqlCommand(object sender, System.EventArgs e)
        {
            // The names codsuc and nomsuc come from the first branch's aliases and must match the
            // keys read by priSucursalesDataSource, which converts codsuc to Int64.
            this.priSucursales.SqlCommand = "SELECT 0 AS codsuc, 'TODAS' as nomsuc\r\nUNION\r\nSELECT codsuc,nomsuc FROM priSucursales";
        }
        public void GetpreCargaValores_SqlCommand(object sender, System.EventArgs e)
        {
            // Example: with GrupoI 10, GrupoF 20 and mes 3 the text becomes "execute
            // sp_preInformeAnual @periodo,'10','20',@item,@unineg,'3',1". The three @ names stay
            // in the text as placeholders for the parameter values assigned next.
            this.preCargaValores.SqlCommand = "execute sp_preInformeAnual @periodo," + SqlLiteral(this.ToString(GrupoI)) + "," + SqlLiteral(this.ToString(GrupoF)) + ",@item,@unineg," + SqlLiteral(this.ToString(mes)) + ",1";
            // The Parameters collection is indexed by name, so entries named @periodo, @item and
            // @unineg must already exist on this source; this method only assigns their values.
            this.preCargaValores.Parameters["@periodo"].ParameterValue = periodo;
            this.preCargaValores.Parameters["@item"].ParameterValue = 0;
            this.preCargaValores.Parameters["@unineg"].ParameterValue = 0;
        }
        /// <summary>
        /// Looks up a single branch in priSucursales by the value of Sucursales. Example:
        /// Sucursales 2 yields "where codsuc = '2'"; a null or empty value yields "where codsuc =
        /// ''".
        /// </summary>
        public void GetDatosSucursal_SqlCommand(object sender, System.EventArgs e)
        {
            this.DatosSucursal.SqlCommand = "select codsuc,nomsuc from priSucursales where codsuc = " + SqlLiteral(this.ToString(Sucursales));
        }
        public void GetItems_SqlCommand(object sender, System.EventArgs e)
        {
            // ItemsDataSource reads codigo and descripcion by name, so the aliases in the first
            // UNION branch must keep exactly these names.
            this.Items.SqlCommand = "SELECT 0 as codigo, 'TODOS' as descripcion\r\nUNION\r\nSELECT codigo, descripcion\r\nFROM conItem";
        }
        /// <summary>
        /// Lists the preGrupos rows that belong to the chosen period. The period goes through
        /// SqlLiteral, so a periodo of 5 gives "WHERE periodo='5'".
        /// </summary>
        public void GetGrupos_SqlCommand(object sender, System.EventArgs e)
        {
            this.Grupos.SqlCommand = "SELECT codigo, descripcion\r\nFROM preGrupos WHERE periodo=" + SqlLiteral(this.ToString(periodo));
        }
        /// <summary>
        /// Produces the twelve month rows from constants alone, without reading any table. idmes
        /// runs from 1 to 12, and each row carries a month name in column mes.
        /// </summary>
        public void GetMeses_SqlCommand(object sender, System.EventArgs e)
        {
            // Only the first branch's aliases decide the result column names; MesesDataSource
            // reads idmes as Int64 and mes as String. Adding or removing a month means adding or
            // removing both a SELECT and the UNION that joins it.
            this.Meses.SqlCommand = "SELECT 1 as idmes,'ENERO' as mes \r\nUNION\r\nSELECT 2 as idmes,'FEBRERO' as mes \r\nUNION\r\nSELECT 3 as idmes,'MARZO' as mes \r\nUNION\r\nSELECT 4 as idmes,'ABRIL' as mes \r\nUNION\r\nSELECT 5 as idmes,'MAYO' as mes \r\nUNION\r\nSELECT 6 as idmes,'JUNIO' as mes \r\nUNION\r\nSELECT 7 as idmes,'JULIO' as mes \r\nUNION\r\nSELECT 8 as idmes,'AGOSTO' as mes \r\nUNION\r\nSELECT 9 as idmes,'SEPTIEMBRE' as mes \r\nUNION\r\nSELECT 10 as idmes,'OCTUBRE' as mes \r\nUNION\r\nSELECT 11 as idmes,'NOVIEMBRE' as mes \r\nUNION\r\nSELECT 12 as idmes,'DICIEMBRE' as mes \r\n";
        }
        /// <summary>
        /// Both filters pass through SqlLiteral, so GrupoI 10 with periodo 5 gives "WHERE
        /// codigo='10' AND periodo='5'". The same GrupoI value is also sent as a literal to
        /// sp_preInformeAnual by the preCargaValores command.
        /// </summary>
        public void GetGrupoiNFO_SqlCommand(object sender, System.EventArgs e)
        {
            // The group is looked up by code within the selected period, using the value of GrupoI.
            this.GrupoiNFO.SqlCommand = "SELECT codigo, descripcion\r\nFROM preGrupos WHERE codigo=" + SqlLiteral(this.ToString(GrupoI)) + " AND periodo=" + SqlLiteral(this.ToString(periodo));
        }
        /// <summary>
        /// Typed view of the rows returned by sp_Registro_Sel, with one read-only property per
        /// column. Each getter looks its column up by name in the current row and converts it
        /// through StiReport.ChangeType to the property's type.
        /// </summary>
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// Binds to the CONECCIONAPRIXUS connection and passes sp_Registro_Sel as both naming
            /// arguments, matching the this.sp_Registro_Sel source whose command
            /// Getsp_Registro_Sel_SqlCommand sets.
            /// </summary>
            public sp_Registro_SelDataSource()
                : base("CONECCIONAPRIXUS", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 idcomuna
            {
                get
                {
                    // The string key must equal the column name the procedure returns; if the
                    // procedure renames the column, this getter looks up a name the row no longer
                    // has.
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["idcomuna"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String empresa
            {
                get
                {
                    // The company name is read as text under the key empresa; the string getters
                    // differ from the integer ones only in the target type given to ChangeType.
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["empresa"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 rutemp
            {
                get
                {
                    // rutemp is converted to Int32, while digemp just below is read as a separate
                    // string column of the same row.
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["rutemp"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String digemp
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["digemp"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String diremp
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["diremp"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 regemp
            {
                get
                {
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["regemp"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String ciudad
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["ciudad"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String fonemp1
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["fonemp1"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String faxemp1
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["faxemp1"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String emaemp
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["emaemp"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String giremp
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["giremp"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String Comuna
            {
                get
                {
                    // The key Comuna starts with a capital letter, exactly as the property name
                    // does; keep the two in step when editing.
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["Comuna"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Byte[] imagen1
            {
                get
                {
                    // The image column is read as a raw byte array; ChangeType is given
                    // typeof(byte[]), so the getter returns the stored bytes rather than text.
                    return ((System.Byte[])(Stimulsoft.Report.StiReport.ChangeType(this["imagen1"], typeof(System.Byte[]), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String codigo_postal
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["codigo_postal"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 codigo_actividad
            {
                get
                {
                    // codigo_actividad is one of the Int32 columns of this source, alongside
                    // idcomuna, rutemp, regemp, rut_rep and numero_resol.
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["codigo_actividad"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String nombre_rep
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_rep"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 rut_rep
            {
                get
                {
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["rut_rep"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String dv_rep
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["dv_rep"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String giro
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["giro"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String oficina_sii
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["oficina_sii"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.DateTime fecha_resol
            {
                get
                {
                    // fecha_resol is the only DateTime column of this source and goes through the
                    // same ChangeType call with typeof(DateTime).
                    return ((System.DateTime)(Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 numero_resol
            {
                get
                {
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["numero_resol"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String observaciones
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["observaciones"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String nombre_fantasia
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["nombre_fantasia"], typeof(System.String), true)));
                }
            }
        }
        /// <summary>
        /// Typed view of the one-unit lookup built by GetDatosUnidadIni_SqlCommand; idUniNeg and
        /// descripcion mirror the two columns that query selects.
        /// </summary>
        public class DatosUnidadIniDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public DatosUnidadIniDataSource()
                : base("CONECCIONAPRIXUS", "DatosUnidadIni", "DatosUnidadIni", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 idUniNeg
            {
                get
                {
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["idUniNeg"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String descripcion
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true)));
                }
            }
        }
        /// <summary>
        /// Same shape as DatosUnidadIniDataSource but registered as DatosUnidadFin, so the starting
        /// and ending unit rows are held in two separate sources.
        /// </summary>
        public class DatosUnidadFinDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public DatosUnidadFinDataSource()
                : base("CONECCIONAPRIXUS", "DatosUnidadFin", "DatosUnidadFin", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 idUniNeg
            {
                get
                {
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["idUniNeg"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String descripcion
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true)));
                }
            }
        }
        /// <summary>
        /// Reads the business-unit list, including the extra row whose idUniNeg is 0; that row goes
        /// through the same Int32 conversion as the table rows.
        /// </summary>
        public class UnidadesNegocioDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public UnidadesNegocioDataSource()
                : base("CONECCIONAPRIXUS", "UnidadesNegocio", "UnidadesNegocio", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 idUniNeg
            {
                get
                {
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["idUniNeg"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String descripcion
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true)));
                }
            }
        }
        /// <summary>
        /// Reads the branch list. codsuc is converted to Int64 here and in DatosSucursalDataSource,
        /// so both branch sources give the report the same code type.
        /// </summary>
        public class priSucursalesDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public priSucursalesDataSource()
                : base("CONECCIONAPRIXUS", "priSucursales", "priSucursales", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int64 codsuc
            {
                get
                {
                    return ((System.Int64)(Stimulsoft.Report.StiReport.ChangeType(this["codsuc"], typeof(System.Int64), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String nomsuc
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["nomsuc"], typeof(System.String), true)));
                }
            }
        }
        /// <summary>
        /// Typed view of the sp_preInformeAnual result. Besides the period, group, item and unit
        /// codes, it has twenty-four decimal columns paired by the endings pres and real, one pair
        /// for each prefix from ene through dic. It also has single presupuesto and real columns,
        /// their acumulado counterparts, and text columns for names and accounts.
        /// </summary>
        public class preCargaValoresDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// Registered as preCargaValores, the source that GetpreCargaValores_SqlCommand fills
            /// through this.preCargaValores when it sets the command text and parameter values.
            /// </summary>
            public preCargaValoresDataSource()
                : base("CONECCIONAPRIXUS", "preCargaValores", "preCargaValores", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 periodo
            {
                get
                {
                    // Inside this class, periodo is the column returned by the procedure, read
                    // from the current row; it is a different member from the report-level periodo
                    // sent as @periodo.
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["periodo"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 grupo
            {
                get
                {
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["grupo"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 item
            {
                get
                {
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["item"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal enepres
            {
                get
                {
                    // Every pres and real column of this source uses this same Decimal conversion,
                    // differing only in the key string.
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["enepres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 unineg
            {
                get
                {
                    // unineg is the unit code returned for each row, read as Int32.
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["unineg"], typeof(System.Int32), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal enereal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["enereal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal febpres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["febpres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal febreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["febreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal marpres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["marpres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal marreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["marreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal abrpres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["abrpres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal abrreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["abrreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal maypres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["maypres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal mayreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["mayreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal junpres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["junpres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal junreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["junreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal julpres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["julpres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal julreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["julreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal agopres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["agopres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal agoreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["agoreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal seppres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["seppres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal sepreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["sepreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal octpres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["octpres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal octreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["octreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal novpres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["novpres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal novreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["novreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal dicpres
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["dicpres"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal dicreal
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["dicreal"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String nom_item
            {
                get
                {
                    // nom_item and nom_unineg are text columns returned next to the numeric item
                    // and unit codes read earlier in this class.
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["nom_item"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String nom_unineg
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["nom_unineg"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String descripcion
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal presupuesto
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["presupuesto"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal real
            {
                get
                {
                    // The column is named real; its key string is the only link to the result set,
                    // so it must match the procedure's output name.
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["real"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String cuenta
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["cuenta"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String desc_cuenta
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["desc_cuenta"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String nomgrupo
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["nomgrupo"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal presupuestoacumulado
            {
                get
                {
                    // The acumulado pair is read the same way as the single presupuesto and real
                    // columns above it, each converted to Decimal.
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["presupuestoacumulado"], typeof(System.Decimal), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Decimal realacumulado
            {
                get
                {
                    return ((System.Decimal)(Stimulsoft.Report.StiReport.ChangeType(this["realacumulado"], typeof(System.Decimal), true)));
                }
            }
        }
        /// <summary>
        /// Typed view of the single-branch lookup built by GetDatosSucursal_SqlCommand, with the
        /// same two columns and types as priSucursalesDataSource.
        /// </summary>
        public class DatosSucursalDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public DatosSucursalDataSource()
                : base("CONECCIONAPRIXUS", "DatosSucursal", "DatosSucursal", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int64 codsuc
            {
                get
                {
                    return ((System.Int64)(Stimulsoft.Report.StiReport.ChangeType(this["codsuc"], typeof(System.Int64), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String nomsuc
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["nomsuc"], typeof(System.String), true)));
                }
            }
        }
        /// <summary>
        /// Reads the item list. Properties are declared descripcion first and codigo second, the
        /// reverse of the query's column order; this has no effect because every getter finds its
        /// column by name.
        /// </summary>
        public class ItemsDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public ItemsDataSource()
                : base("CONECCIONAPRIXUS", "Items", "Items", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String descripcion
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 codigo
            {
                get
                {
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["codigo"], typeof(System.Int32), true)));
                }
            }
        }
        /// <summary>
        /// Reads the period's group list with the same two name-based columns as ItemsDataSource.
        /// </summary>
        public class GruposDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public GruposDataSource()
                : base("CONECCIONAPRIXUS", "Grupos", "Grupos", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String descripcion
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 codigo
            {
                get
                {
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["codigo"], typeof(System.Int32), true)));
                }
            }
        }
        /// <summary>
        /// Reads the constant month list built by GetMeses_SqlCommand.
        /// </summary>
        public class MesesDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public MesesDataSource()
                : base("CONECCIONAPRIXUS", "Meses", "Meses", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int64 idmes
            {
                get
                {
                    // The integer constants 1 to 12 from the query are converted here to Int64.
                    return ((System.Int64)(Stimulsoft.Report.StiReport.ChangeType(this["idmes"], typeof(System.Int64), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String mes
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["mes"], typeof(System.String), true)));
                }
            }
        }
        /// <summary>
        /// Typed view of the single-group lookup; descripcion and codigo are read by name from the
        /// row returned by the GrupoiNFO query.
        /// </summary>
        public class GrupoiNFODataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public GrupoiNFODataSource()
                : base("CONECCIONAPRIXUS", "GrupoiNFO", "GrupoiNFO", "", true, false, 30)
            {
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.String descripcion
            {
                get
                {
                    return ((System.String)(Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true)));
                }
            }
            [Stimulsoft.Report.Dictionary.StiDataColumnAttribute]
            public virtual System.Int32 codigo
            {
                get
                {
                    // As in the other group and item sources, codigo is read as Int32.
                    return ((System.Int32)(Stimulsoft.Report.StiReport.ChangeType(this["codigo"], typeof(System.Int32), true)));
                }
            }
        }
    }
}
