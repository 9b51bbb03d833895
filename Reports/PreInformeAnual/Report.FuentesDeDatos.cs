using System;
using Stimulsoft.Controls;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
using System.Windows.Forms;
using System.Drawing.Printing;

namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Ignores sender and e; the result depends only on RutEmpresa, which the stored procedure
        /// receives as its one argument, a quoted string literal.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // Doubling each single quote keeps the value inside the one literal, e.g. a value 12'3
            // is sent as '12''3'. The ?? fallback turns a null from ToString into the empty
            // literal '', so the call text still has an argument.
            this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel '" + (ToString(this.RutEmpresa) ?? "").Replace("'", "''") + "'";
        }

        /// <summary>
        /// Looks up the description for the starting business unit held in UniNegIni.
        /// </summary>
        public void GetDatosUnidadIni_SqlCommand(object sender, System.EventArgs e)
        {
            // The derived table t unions two fixed rows (-1 as TODAS, 0 as SIN UNIDAD) with every
            // conUnidadNegocio row relabelled as id - description, then keeps the rows whose
            // idUniNeg equals UniNegIni. For UniNegIni = -1 the result is the TODAS row; for 7 it
            // is the row reading 7 - followed by that unit's description. A table row with
            // idUniNeg 0 would come back beside SIN UNIDAD, since the descriptions differ and
            // UNION keeps both. The value is spliced in unquoted, so it must render as a number.
            this.DatosUnidadIni.SqlCommand = @"select * from 
(SELECT 'TODAS' as descripcion, -1 AS idUniNeg
UNION
SELECT 'SIN UNIDAD' as descripcion, 0 AS idUniNeg
UNION
SELECT convert(varchar,idUniNeg) + ' - ' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio) as t
where t.idUniNeg = " + ToString(this.UniNegIni) + @"


	
	/**SELECT conUnidadNegocio.idUniNeg, conUnidadNegocio.descripcion
FROM conUnidadNegocio where idUniNeg =" + ToString(this.UniNegIni) + @"**/";
        }

        /// <summary>
        /// Looks up the ending business unit held in UnidadFin.
        /// </summary>
        public void GetDatosUnidadFin_SqlCommand(object sender, System.EventArgs e)
        {
            // Unlike DatosUnidadIni, no TODAS or SIN UNIDAD row is added, so a UnidadFin with no
            // matching idUniNeg in conUnidadNegocio, such as -1 or 0 unless the table holds those
            // ids, gives an empty result.
            this.DatosUnidadFin.SqlCommand = @"SELECT conUnidadNegocio.idUniNeg, conUnidadNegocio.descripcion
FROM conUnidadNegocio where idUniNeg =" + ToString(this.UnidadFin);
        }

        /// <summary>
        /// Builds the business unit list with an extra 0 entry labelled SIN UNIDAD DE NEGOCIO.
        /// </summary>
        public void GetUnidadesNegocio_SqlCommand(object sender, System.EventArgs e)
        {
            // UNION drops duplicate rows, and with no ORDER BY the row order, including where the
            // 0 entry lands, is left to the database. A table row with idUniNeg 0 would sit beside
            // the fixed one, as its description differs.
            this.UnidadesNegocio.SqlCommand = @"SELECT 0 as idUniNeg, 'SIN UNIDAD DE NEGOCIO' as descripcion
UNION
SELECT idUniNeg, descripcion
FROM conUnidadNegocio";
        }

        /// <summary>
        /// Builds the branch list headed by a 0 entry labelled TODAS.
        /// </summary>
        public void GetpriSucursales_SqlCommand(object sender, System.EventArgs e)
        {
            // The column names codsuc and nomsuc must match the indexer strings in
            // priSucursalesDataSource; the same UNION notes as UnidadesNegocio apply.
            this.priSucursales.SqlCommand = @"SELECT 0 AS codsuc, 'TODAS' as nomsuc
UNION
SELECT codsuc,nomsuc FROM priSucursales";
        }

        /// <summary>
        /// Prepares the main values query, mixing named parameters and spliced variables in one
        /// positional call.
        /// </summary>
        public void GetpreCargaValores_SqlCommand(object sender, System.EventArgs e)
        {
            // Arguments are positional, so their order must match sp_preInformeAnual: periodo,
            // Grupo, GrupoF, item, unineg, UniNegIni, UnidadFin. Four variables are spliced in as
            // unquoted text, while @periodo, @item and @unineg stay placeholders filled from the
            // Parameters collection below. With Grupo 1, GrupoF 5, UniNegIni -1 and UnidadFin 9
            // the text reads execute sp_preInformeAnual @periodo,1,5,@item,@unineg,-1,9.
            this.preCargaValores.SqlCommand = "execute sp_preInformeAnual @periodo," + ToString(this.Grupo) + "," + ToString(this.GrupoF) + ",@item,@unineg," + ToString(this.UniNegIni) + "," + ToString(this.UnidadFin);
            // The Parameters indexer looks up by name, so the source must already define
            // parameters named @periodo, @item and @unineg, and the names here and there must stay
            // equal.
            this.preCargaValores.Parameters["@periodo"].ParameterValue = this.periodo;
            // Item and unit parameters are fixed at 0 rather than read from a report variable;
            // unit limits reach the procedure through the spliced UniNegIni and UnidadFin instead.
            this.preCargaValores.Parameters["@item"].ParameterValue = 0;
            this.preCargaValores.Parameters["@unineg"].ParameterValue = 0;
        }

        public void GetDatosSucursal_SqlCommand(object sender, System.EventArgs e)
        {
            // Fetches the branch selected in Sucursales. No TODAS row is added here, so a 0
            // selection returns a row only if priSucursales holds codsuc 0.
            this.DatosSucursal.SqlCommand = "select codsuc,nomsuc from priSucursales where codsuc = " + ToString(this.Sucursales);
        }

        public void GetItems_SqlCommand(object sender, System.EventArgs e)
        {
            this.Items.SqlCommand = @"SELECT 0 as codigo, 'TODOS' as descripcion
UNION
SELECT codigo, descripcion
FROM conItem";
        }

        public void GetGrupos_SqlCommand(object sender, System.EventArgs e)
        {
            // Groups are scoped by periodo, so the list follows the chosen period; periodo is
            // spliced in unquoted.
            this.Grupos.SqlCommand = "SELECT codigo, descripcion\r\nFROM preGrupos WHERE periodo=" + ToString(this.periodo);
        }

        public void GetMeses_SqlCommand(object sender, System.EventArgs e)
        {
            // Produces twelve rows, idmes 1 to 12 with the month name, from constants alone, so no
            // table is read. The \r\n pairs only break the SQL text into lines. With no ORDER BY
            // the row order is left to the database; idmes carries the month order.
            this.Meses.SqlCommand = "SELECT 1 as idmes,'ENERO' as mes \r\nUNION\r\nSELECT 2 as idmes,'FEBRERO' as mes \r\nUNION\r\nSELECT 3 as idmes,'MARZO' as mes \r\nUNION\r\nSELECT 4 as idmes,'ABRIL' as mes \r\nUNION\r\nSELECT 5 as idmes,'MAYO' as mes \r\nUNION\r\nSELECT 6 as idmes,'JUNIO' as mes \r\nUNION\r\nSELECT 7 as idmes,'JULIO' as mes \r\nUNION\r\nSELECT 8 as idmes,'AGOSTO' as mes \r\nUNION\r\nSELECT 9 as idmes,'SEPTIEMBRE' as mes \r\nUNION\r\nSELECT 10 as idmes,'OCTUBRE' as mes \r\nUNION\r\nSELECT 11 as idmes,'NOVIEMBRE' as mes \r\nUNION\r\nSELECT 12 as idmes,'DICIEMBRE' as mes \r\n";
        }

        /// <summary>
        /// Fetches the description of the group in Grupo for the period in periodo; both are
        /// spliced unquoted, and the result holds as many rows as preGrupos has for that code and
        /// period.
        /// </summary>
        public void GetGrupoiNFO_SqlCommand(object sender, System.EventArgs e)
        {
            this.GrupoiNFO.SqlCommand = "SELECT codigo, descripcion\r\nFROM preGrupos WHERE codigo=" + ToString(this.Grupo) + " AND periodo=" + ToString(this.periodo);
        }

        /// <summary>
        /// Typed view over the rows that sp_Registro_Sel returns. Each property indexes the current
        /// row by a column name string, so a column renamed in the procedure must be renamed in the
        /// matching indexer string too.
        /// </summary>
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// The name and alias arguments both equal this source's name, which ties the class to
            /// the sp_Registro_Sel source whose command text is set by the handler above.
            /// </summary>
            public sp_Registro_SelDataSource()
                : base("CONECCIONPELVINEX", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }

            /// <summary>
            /// The declared type decides what ChangeType converts to: idcomuna, rutemp, regemp and
            /// the other int columns become System.Int32.
            /// </summary>
            public virtual int idcomuna
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["idcomuna"], typeof(System.Int32), true);
                }
            }
            public virtual string empresa
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["empresa"], typeof(System.String), true);
                }
            }
            public virtual int rutemp
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["rutemp"], typeof(System.Int32), true);
                }
            }
            public virtual string digemp
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["digemp"], typeof(System.String), true);
                }
            }
            public virtual string diremp
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["diremp"], typeof(System.String), true);
                }
            }
            public virtual int regemp
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["regemp"], typeof(System.Int32), true);
                }
            }
            public virtual string ciudad
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["ciudad"], typeof(System.String), true);
                }
            }
            public virtual string fonemp1
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["fonemp1"], typeof(System.String), true);
                }
            }
            public virtual string faxemp1
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["faxemp1"], typeof(System.String), true);
                }
            }
            public virtual string emaemp
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["emaemp"], typeof(System.String), true);
                }
            }
            public virtual string giremp
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["giremp"], typeof(System.String), true);
                }
            }
            public virtual string Comuna
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["Comuna"], typeof(System.String), true);
                }
            }
            /// <summary>
            /// Binary column returned as a byte array, the only such property in this class.
            /// </summary>
            public virtual byte[] imagen1
            {
                get
                {
                    return (System.Byte[])Stimulsoft.Report.StiReport.ChangeType(this["imagen1"], typeof(System.Byte[]), true);
                }
            }
            public virtual string codigo_postal
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["codigo_postal"], typeof(System.String), true);
                }
            }
            public virtual int codigo_actividad
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["codigo_actividad"], typeof(System.Int32), true);
                }
            }
            public virtual string nombre_rep
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["nombre_rep"], typeof(System.String), true);
                }
            }
            public virtual int rut_rep
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["rut_rep"], typeof(System.Int32), true);
                }
            }
            public virtual string dv_rep
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["dv_rep"], typeof(System.String), true);
                }
            }
            public virtual string giro
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["giro"], typeof(System.String), true);
                }
            }
            public virtual string oficina_sii
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["oficina_sii"], typeof(System.String), true);
                }
            }
            /// <summary>
            /// The only DateTime column here; ChangeType converts the raw value to System.DateTime.
            /// </summary>
            public virtual System.DateTime fecha_resol
            {
                get
                {
                    return (System.DateTime)Stimulsoft.Report.StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true);
                }
            }
            public virtual int numero_resol
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["numero_resol"], typeof(System.Int32), true);
                }
            }
            public virtual string observaciones
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["observaciones"], typeof(System.String), true);
                }
            }
            public virtual string nombre_fantasia
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["nombre_fantasia"], typeof(System.String), true);
                }
            }
        }

        /// <summary>
        /// Row accessors for DatosUnidadIni: idUniNeg holds -1, 0 or a conUnidadNegocio id, and
        /// descripcion holds TODAS, SIN UNIDAD or the id - description text built by the query.
        /// </summary>
        public class DatosUnidadIniDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public DatosUnidadIniDataSource()
                : base("CONECCIONPELVINEX", "DatosUnidadIni", "DatosUnidadIni", "", true, false, 30)
            {
            }

            public virtual int idUniNeg
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["idUniNeg"], typeof(System.Int32), true);
                }
            }
            public virtual string descripcion
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true);
                }
            }
        }

        /// <summary>
        /// Same two columns as DatosUnidadIni, but descripcion is the plain table description with
        /// no id prefix, since that query adds none.
        /// </summary>
        public class DatosUnidadFinDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public DatosUnidadFinDataSource()
                : base("CONECCIONPELVINEX", "DatosUnidadFin", "DatosUnidadFin", "", true, false, 30)
            {
            }

            public virtual int idUniNeg
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["idUniNeg"], typeof(System.Int32), true);
                }
            }
            public virtual string descripcion
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true);
                }
            }
        }

        /// <summary>
        /// Accessors for the UnidadesNegocio list, its 0 entry included.
        /// </summary>
        public class UnidadesNegocioDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public UnidadesNegocioDataSource()
                : base("CONECCIONPELVINEX", "UnidadesNegocio", "UnidadesNegocio", "", true, false, 30)
            {
            }

            public virtual int idUniNeg
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["idUniNeg"], typeof(System.Int32), true);
                }
            }
            public virtual string descripcion
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true);
                }
            }
        }

        /// <summary>
        /// codsuc is read as long (Int64), unlike the int codes elsewhere; DatosSucursalDataSource
        /// reads the same column with the same type.
        /// </summary>
        public class priSucursalesDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public priSucursalesDataSource()
                : base("CONECCIONPELVINEX", "priSucursales", "priSucursales", "", true, false, 30)
            {
            }

            public virtual long codsuc
            {
                get
                {
                    return (System.Int64)Stimulsoft.Report.StiReport.ChangeType(this["codsuc"], typeof(System.Int64), true);
                }
            }
            public virtual string nomsuc
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["nomsuc"], typeof(System.String), true);
                }
            }
        }

        /// <summary>
        /// Accessors for the rows of sp_preInformeAnual. Besides periodo, grupo, item and unineg it
        /// has twenty-four decimal columns in pairs whose names end in pres and real, one pair for
        /// each of twelve three-letter prefixes from ene to dic, plus presupuesto, real and their
        /// acumulado counterparts.
        /// </summary>
        public class preCargaValoresDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public preCargaValoresDataSource()
                : base("CONECCIONPELVINEX", "preCargaValores", "preCargaValores", "", true, false, 30)
            {
            }

            public virtual int periodo
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["periodo"], typeof(System.Int32), true);
                }
            }
            public virtual int grupo
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["grupo"], typeof(System.Int32), true);
                }
            }
            public virtual int item
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["item"], typeof(System.Int32), true);
                }
            }
            /// <summary>
            /// enepres is declared apart from enereal, with unineg between them; member order has
            /// no effect, because each property reads its column by name.
            /// </summary>
            public virtual decimal enepres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["enepres"], typeof(System.Decimal), true);
                }
            }
            public virtual int unineg
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["unineg"], typeof(System.Int32), true);
                }
            }
            public virtual decimal enereal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["enereal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal febpres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["febpres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal febreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["febreal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal marpres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["marpres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal marreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["marreal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal abrpres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["abrpres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal abrreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["abrreal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal maypres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["maypres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal mayreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["mayreal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal junpres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["junpres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal junreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["junreal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal julpres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["julpres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal julreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["julreal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal agopres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["agopres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal agoreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["agoreal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal seppres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["seppres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal sepreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["sepreal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal octpres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["octpres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal octreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["octreal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal novpres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["novpres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal novreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["novreal"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal dicpres
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["dicpres"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal dicreal
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["dicreal"], typeof(System.Decimal), true);
                }
            }
            /// <summary>
            /// The text columns nom_item, nom_unineg, descripcion, cuenta, desc_cuenta and nomgrupo
            /// are converted to System.String.
            /// </summary>
            public virtual string nom_item
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["nom_item"], typeof(System.String), true);
                }
            }
            public virtual string nom_unineg
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["nom_unineg"], typeof(System.String), true);
                }
            }
            public virtual string descripcion
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true);
                }
            }
            public virtual decimal presupuesto
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["presupuesto"], typeof(System.Decimal), true);
                }
            }
            /// <summary>
            /// The property named real reads the column real; the indexer string, not the member
            /// name, ties it to the result.
            /// </summary>
            public virtual decimal real
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["real"], typeof(System.Decimal), true);
                }
            }
            public virtual string cuenta
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["cuenta"], typeof(System.String), true);
                }
            }
            public virtual string desc_cuenta
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["desc_cuenta"], typeof(System.String), true);
                }
            }
            public virtual string nomgrupo
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["nomgrupo"], typeof(System.String), true);
                }
            }
            /// <summary>
            /// Decimal columns go through System.Decimal, which keeps exact decimal digits rather
            /// than binary floating values.
            /// </summary>
            public virtual decimal presupuestoacumulado
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["presupuestoacumulado"], typeof(System.Decimal), true);
                }
            }
            public virtual decimal realacumulado
            {
                get
                {
                    return (System.Decimal)Stimulsoft.Report.StiReport.ChangeType(this["realacumulado"], typeof(System.Decimal), true);
                }
            }
        }

        /// <summary>
        /// Accessors for the single-branch lookup; codsuc is Int64 as in priSucursalesDataSource.
        /// </summary>
        public class DatosSucursalDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public DatosSucursalDataSource()
                : base("CONECCIONPELVINEX", "DatosSucursal", "DatosSucursal", "", true, false, 30)
            {
            }

            public virtual long codsuc
            {
                get
                {
                    return (System.Int64)Stimulsoft.Report.StiReport.ChangeType(this["codsuc"], typeof(System.Int64), true);
                }
            }
            public virtual string nomsuc
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["nomsuc"], typeof(System.String), true);
                }
            }
        }

        public class ItemsDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public ItemsDataSource()
                : base("CONECCIONPELVINEX", "Items", "Items", "", true, false, 30)
            {
            }

            public virtual string descripcion
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true);
                }
            }
            public virtual int codigo
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["codigo"], typeof(System.Int32), true);
                }
            }
        }

        /// <summary>
        /// Accessors for the period-scoped group list built from preGrupos.
        /// </summary>
        public class GruposDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public GruposDataSource()
                : base("CONECCIONPELVINEX", "Grupos", "Grupos", "", true, false, 30)
            {
            }

            public virtual string descripcion
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true);
                }
            }
            /// <summary>
            /// codigo is the same preGrupos column that GrupoiNFO's query compares with Grupo.
            /// </summary>
            public virtual int codigo
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["codigo"], typeof(System.Int32), true);
                }
            }
        }

        /// <summary>
        /// idmes is read as Int64 even though the query only yields the integers 1 to 12.
        /// </summary>
        public class MesesDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public MesesDataSource()
                : base("CONECCIONPELVINEX", "Meses", "Meses", "", true, false, 30)
            {
            }

            public virtual long idmes
            {
                get
                {
                    return (System.Int64)Stimulsoft.Report.StiReport.ChangeType(this["idmes"], typeof(System.Int64), true);
                }
            }
            public virtual string mes
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["mes"], typeof(System.String), true);
                }
            }
        }

        /// <summary>
        /// Accessors for the group lookup filtered by Grupo and periodo.
        /// </summary>
        public class GrupoiNFODataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public GrupoiNFODataSource()
                : base("CONECCIONPELVINEX", "GrupoiNFO", "GrupoiNFO", "", true, false, 30)
            {
            }

            public virtual string descripcion
            {
                get
                {
                    return (System.String)Stimulsoft.Report.StiReport.ChangeType(this["descripcion"], typeof(System.String), true);
                }
            }
            public virtual int codigo
            {
                get
                {
                    return (System.Int32)Stimulsoft.Report.StiReport.ChangeType(this["codigo"], typeof(System.Int32), true);
                }
            }
        }
    }
}
