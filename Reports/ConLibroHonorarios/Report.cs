using System;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;
namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region StiReport Designer generated code - do not modify

        #region Component Designer generated code - do not modify

        #region DataSources

        /// <summary>
        /// Builds the call that returns the company row for RutEmpresa. Each handler in this region
        /// only replaces the command text, so it has to run before its source executes for the new
        /// text to be used.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // RutEmpresa goes through SqlLiteral, so it is sent as a quoted string even if the
            // variable is numeric. A value of 76 becomes the text execute sp_Registro_Sel '76'.
            sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel " + SqlLiteral(RutEmpresa);
        }

        /// <summary>
        /// Resolves the starting unit id in UnidadIni to a single description row, using the same
        /// three-part list that venUnidad builds.
        /// </summary>
        public void GetDatosUnidadIni_SqlCommand(object sender, System.EventArgs e)
        {
            // The derived table puts two fixed rows, -1 'TODAS' and 0 'SIN UNIDAD', ahead of every
            // conUnidadNegocio row labelled "id - descripcion". The outer filter keeps only the
            // row matching UnidadIni. So UnidadIni -1 yields 'TODAS', 0 yields 'SIN UNIDAD', and 5
            // yields "5 - " plus that unit's description. An id matching nothing returns no rows.
            DatosUnidadIni.SqlCommand = "select * from \r\n(SELECT \'TODAS\' as descripcion, -1 AS idUniNeg\r\nUNION\r\nSELECT \'SIN UNIDAD\' as descripcion, 0 AS idUniNeg\r\nUNION\r\nSELECT convert(varchar,idUniNeg) + \' - \' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio) as t\r\nwhere t.idUniNeg = " + UnidadIni.ToString() + "\r\n";
        }

        /// <summary>
        /// Resolves the ending unit id in UnidadFin to its conUnidadNegocio row.
        /// </summary>
        public void GetDatosUnidadFin_SqlCommand(object sender, System.EventArgs e)
        {
            // Unlike DatosUnidadIni, this query has no -1 or 0 rows, so a UnidadFin of -1 or 0
            // returns nothing unless conUnidadNegocio holds such an id. The description is
            // returned raw, without the "id - " prefix.
            DatosUnidadFin.SqlCommand = "SELECT conUnidadNegocio.idUniNeg, conUnidadNegocio.descripcion\r\nFROM conUnidadNegocio where idUniNeg =" + UnidadFin.ToString();
        }

        /// <summary>
        /// Builds the full list of business units as idUniNeg/descripcion pairs.
        /// </summary>
        public void GetvenUnidad_SqlCommand(object sender, System.EventArgs e)
        {
            // ORDER BY idUniNeg puts -1 'TODAS' first and 0 second, ahead of the real units. The 0
            // label here reads 'SIN UNIDAD DE NEGOCIO', while DatosUnidadIni uses 'SIN UNIDAD' for
            // the same id.
            venUnidad.SqlCommand = "SELECT \'TODAS\' as descripcion, -1 AS idUniNeg\r\nUNION\r\nSELECT \'SIN UNIDAD DE NEGOCIO\' as descripcion, 0 AS idUniNeg\r\nUNION\r\nSELECT convert(varchar,idUniNeg) + \' - \' + descripcion as descripcion,idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";
        }

        /// <summary>
        /// Prepares the main source that feeds the sp_conLibro_Honorarios rows.
        /// </summary>
        public void Getsp_conLibro_Honorarios_SqlCommand(object sender, System.EventArgs e)
        {
            // Four positional arguments, in order: the quoted periodo, mes as a bare number, the
            // quoted rut, and UnidadIni as a bare number. For example, periodo 2023, mes 3, rut
            // 'X' and UnidadIni -1 produce execute sp_conLibro_Honorarios '2023',3,'X',-1.
            sp_conLibro_Honorarios.SqlCommand = "execute sp_conLibro_Honorarios " + SqlLiteral(periodo) + "," + mes.ToString() + "," + SqlLiteral(rut) + "," + UnidadIni.ToString();
            // The name lookups here assume the source defines parameters named @fechai, @fechaf,
            // @codunidesde and @codunihasta. FECINI and FECFIN supply the date bounds.
            sp_conLibro_Honorarios.Parameters["@fechai"].ParameterValue = FECINI;
            sp_conLibro_Honorarios.Parameters["@fechaf"].ParameterValue = FECFIN;
            // The unit range uses UnidadIni and UnidadFin as raw values, so the -1 and 0 ids from
            // the unit lists pass through unchanged.
            sp_conLibro_Honorarios.Parameters["@codunidesde"].ParameterValue = UnidadIni;
            sp_conLibro_Honorarios.Parameters["@codunihasta"].ParameterValue = UnidadFin;
        }

        public void Getperiodos_SqlCommand(object sender, System.EventArgs e)
        {
            // UNION drops duplicate rows, and nom is just the period number as text. There is no
            // ORDER BY, so the position of the 0 row in the result is not fixed by this query.
            periodos.SqlCommand = "SELECT 0 AS periodo,\'TODOS\' AS nom\r\nUNION\r\nSELECT DISTINCT [periodo],CONVERT(VARCHAR,[periodo]) as nom\r\n\tFROM [honEncabezado]\r\n";
        }

        /// <summary>
        /// Builds a fixed month list that needs no table data.
        /// </summary>
        public void Getmeses_SqlCommand(object sender, System.EventArgs e)
        {
            meses.SqlCommand = "SELECT 0 as idmes,\'TODOS\' as mes \r\nUNION\r\nSELECT 1 as idmes,\'ENERO\' as mes \r\nUNION\r\nSELECT 2 as idmes,\'FEBRERO\' as mes \r\nUNION\r\nSELECT 3 as idmes,\'MARZO\' as mes \r\nUNION\r\nSELECT 4 as idmes,\'ABRIL\' as mes \r\nUNION\r\nSELECT 5 as idmes,\'MAYO\' as mes \r\nUNION\r\nSELECT 6 as idmes,\'JUNIO\' as mes \r\nUNION\r\nSELECT 7 as idmes,\'JULIO\' as mes \r\nUNION\r\nSELECT 8 as idmes,\'AGOSTO\' as mes \r\nUNION\r\nSELECT 9 as idmes,\'SEPTIEMBRE\' as mes \r\nUNION\r\nSELECT 10 as idmes,\'OCTUBRE\' as mes \r\nUNION\r\nSELECT 11 as idmes,\'NOVIEMBRE\' as mes \r\nUNION\r\nSELECT 12 as idmes,\'DICIEMBRE\' as mes \r\n";
        }

        /// <summary>
        /// Turns any value into a single-quoted SQL string literal for the command texts above.
        /// </summary>
        private string SqlLiteral(object value)
        {
            // The value is converted with the report's ToString, and a null result becomes an
            // empty string, so a null input yields ''. Each embedded quote is doubled, so O'Brien
            // becomes 'O''Brien'.
            return "'" + (ToString(value) ?? "").Replace("'", "''") + "'";
        }

        #endregion
        #region DataSource

            /// <summary>
            /// Typed view of the single company row from sp_Registro_Sel. Each property reads one
            /// column of the current row by name and converts it to the declared type.
            /// </summary>
            public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource 
            {
                /// <summary>
                /// The base call binds the source to the connection CONECCIONAPRIXUS and gives it
                /// the name and alias sp_Registro_Sel, which the Get handlers use to reach it.
                /// </summary>
                public sp_Registro_SelDataSource() : 
                        base("CONECCIONAPRIXUS", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
                {
                }
            
                public virtual int idcomuna
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["idcomuna"], typeof(int), true)));
                    }
                }
                
                public virtual string empresa
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["empresa"], typeof(string), true)));
                    }
                }
                
                public virtual int rutemp
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["rutemp"], typeof(int), true)));
                    }
                }
                
                public virtual string digemp
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["digemp"], typeof(string), true)));
                    }
                }
                
                public virtual string diremp
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["diremp"], typeof(string), true)));
                    }
                }
                
                public virtual int regemp
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["regemp"], typeof(int), true)));
                    }
                }
                
                public virtual string ciudad
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["ciudad"], typeof(string), true)));
                    }
                }
                
                public virtual string fonemp1
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["fonemp1"], typeof(string), true)));
                    }
                }
                
                public virtual string faxemp1
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["faxemp1"], typeof(string), true)));
                    }
                }
                
                public virtual string emaemp
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["emaemp"], typeof(string), true)));
                    }
                }
                
                public virtual string giremp
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["giremp"], typeof(string), true)));
                    }
                }
                
                public virtual string Comuna
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["Comuna"], typeof(string), true)));
                    }
                }
                
                /// <summary>
                /// Binary column read as a byte array, which image components can consume directly.
                /// </summary>
                public virtual byte[] imagen1
                {
                    get
                    {
                        return ((byte[])(StiReport.ChangeType(this["imagen1"], typeof(byte[]), true)));
                    }
                }
                
                public virtual string codigo_postal
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["codigo_postal"], typeof(string), true)));
                    }
                }
                
                public virtual int codigo_actividad
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["codigo_actividad"], typeof(int), true)));
                    }
                }
                
                public virtual string nombre_rep
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["nombre_rep"], typeof(string), true)));
                    }
                }
                
                public virtual int rut_rep
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["rut_rep"], typeof(int), true)));
                    }
                }
                
                public virtual string dv_rep
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["dv_rep"], typeof(string), true)));
                    }
                }
                
                public virtual string giro
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["giro"], typeof(string), true)));
                    }
                }
                
                public virtual string oficina_sii
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["oficina_sii"], typeof(string), true)));
                    }
                }
                
                /// <summary>
                /// Converted to DateTime, so the column has to hold a value ChangeType can turn
                /// into a date.
                /// </summary>
                public virtual System.DateTime fecha_resol
                {
                    get
                    {
                        return ((System.DateTime)(StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true)));
                    }
                }
                
                public virtual int numero_resol
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["numero_resol"], typeof(int), true)));
                    }
                }
                
                public virtual string observaciones
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["observaciones"], typeof(string), true)));
                    }
                }
                
                public virtual string nombre_fantasia
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
                    }
                }
            }

            /// <summary>
            /// Row type for the single unit that DatosUnidadIni resolves; the query's descripcion
            /// may be 'TODAS', 'SIN UNIDAD' or "id - descripcion".
            /// </summary>
            public class DatosUnidadIniDataSource : Stimulsoft.Report.Dictionary.StiSqlSource 
            {
                public DatosUnidadIniDataSource() : 
                        base("CONECCIONAPRIXUS", "DatosUnidadIni", "DatosUnidadIni", "", true, false, 30)
                {
                }
            
                public virtual int idUniNeg
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["idUniNeg"], typeof(int), true)));
                    }
                }
                
                public virtual string descripcion
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["descripcion"], typeof(string), true)));
                    }
                }
            }

            /// <summary>
            /// Row type for DatosUnidadFin; descripcion is the raw conUnidadNegocio text.
            /// </summary>
            public class DatosUnidadFinDataSource : Stimulsoft.Report.Dictionary.StiSqlSource 
            {
                public DatosUnidadFinDataSource() : 
                        base("CONECCIONAPRIXUS", "DatosUnidadFin", "DatosUnidadFin", "", true, false, 30)
                {
                }
            
                public virtual int idUniNeg
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["idUniNeg"], typeof(int), true)));
                    }
                }
                
                public virtual string descripcion
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["descripcion"], typeof(string), true)));
                    }
                }
            }

            /// <summary>
            /// Row type for the venUnidad list, where idUniNeg -1 and 0 are the fixed entries ahead
            /// of the real units.
            /// </summary>
            public class venUnidadDataSource : Stimulsoft.Report.Dictionary.StiSqlSource 
            {
                public venUnidadDataSource() : 
                        base("CONECCIONAPRIXUS", "venUnidad", "venUnidad", "", true, false, 30)
                {
                }
            
                public virtual int idUniNeg
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["idUniNeg"], typeof(int), true)));
                    }
                }
                
                public virtual string descripcion
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["descripcion"], typeof(string), true)));
                    }
                }
            }

            /// <summary>
            /// Typed row of the fee ledger returned by sp_conLibro_Honorarios. The columns are
            /// exposed as they come back from the procedure, with typed getters for dates, amounts
            /// and identifiers.
            /// </summary>
            public class sp_conLibro_HonorariosDataSource : Stimulsoft.Report.Dictionary.StiSqlSource 
            {
                public sp_conLibro_HonorariosDataSource() : 
                        base("CONECCIONAPRIXUS", "sp_conLibro_Honorarios", "sp_conLibro_Honorarios", "", true, false, 30)
                {
                }
            
                /// <summary>
                /// Read as long rather than int, so document numbers beyond the int range still
                /// convert.
                /// </summary>
                public virtual long numero
                {
                    get
                    {
                        return ((long)(StiReport.ChangeType(this["numero"], typeof(long), true)));
                    }
                }
                
                public virtual System.DateTime fecha_ing
                {
                    get
                    {
                        return ((System.DateTime)(StiReport.ChangeType(this["fecha_ing"], typeof(System.DateTime), true)));
                    }
                }
                
                public virtual System.DateTime fecha_rec
                {
                    get
                    {
                        return ((System.DateTime)(StiReport.ChangeType(this["fecha_rec"], typeof(System.DateTime), true)));
                    }
                }
                
                public virtual System.DateTime fecha_vto
                {
                    get
                    {
                        return ((System.DateTime)(StiReport.ChangeType(this["fecha_vto"], typeof(System.DateTime), true)));
                    }
                }
                
                public virtual string glosa
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["glosa"], typeof(string), true)));
                    }
                }
                
                /// <summary>
                /// The three amount columns are decimal, so totals computed from them avoid
                /// floating-point rounding.
                /// </summary>
                public virtual decimal monto_total
                {
                    get
                    {
                        return ((decimal)(StiReport.ChangeType(this["monto_total"], typeof(decimal), true)));
                    }
                }
                
                public virtual decimal monto_retencion
                {
                    get
                    {
                        return ((decimal)(StiReport.ChangeType(this["monto_retencion"], typeof(decimal), true)));
                    }
                }
                
                public virtual decimal monto_liquido
                {
                    get
                    {
                        return ((decimal)(StiReport.ChangeType(this["monto_liquido"], typeof(decimal), true)));
                    }
                }
                
                public virtual int rutcte
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["rutcte"], typeof(int), true)));
                    }
                }
                
                public virtual string digcte
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["digcte"], typeof(string), true)));
                    }
                }
                
                public virtual string nomcte
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["nomcte"], typeof(string), true)));
                    }
                }
                
                public virtual string rut
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["rut"], typeof(string), true)));
                    }
                }
                
                public virtual int tipo
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["tipo"], typeof(int), true)));
                    }
                }
                
                public virtual int mes
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["mes"], typeof(int), true)));
                    }
                }
                
                public virtual int periodo
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["periodo"], typeof(int), true)));
                    }
                }
                
                public virtual int sucursal
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["sucursal"], typeof(int), true)));
                    }
                }
                
                public virtual int tc
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["tc"], typeof(int), true)));
                    }
                }
                
                public virtual int num_compro
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["num_compro"], typeof(int), true)));
                    }
                }
                
                /// <summary>
                /// Exposes the column exactly as the procedure names it, Expr1; renaming the
                /// property or the column breaks the other's lookup.
                /// </summary>
                public virtual int Expr1
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["Expr1"], typeof(int), true)));
                    }
                }
                
                public virtual System.DateTime fec_compro
                {
                    get
                    {
                        return ((System.DateTime)(StiReport.ChangeType(this["fec_compro"], typeof(System.DateTime), true)));
                    }
                }
            }

            public class periodosDataSource : Stimulsoft.Report.Dictionary.StiSqlSource 
            {
                public periodosDataSource() : 
                        base("CONECCIONAPRIXUS", "periodos", "periodos", "", true, false, 30)
                {
                }
            
                public virtual int periodo
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["periodo"], typeof(int), true)));
                    }
                }
                
                public virtual string nom
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["nom"], typeof(string), true)));
                    }
                }
            }

            /// <summary>
            /// Row type for the fixed month list.
            /// </summary>
            public class mesesDataSource : Stimulsoft.Report.Dictionary.StiSqlSource 
            {
                public mesesDataSource() : 
                        base("CONECCIONAPRIXUS", "meses", "meses", "", true, false, 30)
                {
                }
            
                /// <summary>
                /// 0 to 12, where 0 means all months, matching the values the meses query returns.
                /// </summary>
                public virtual int idmes
                {
                    get
                    {
                        return ((int)(StiReport.ChangeType(this["idmes"], typeof(int), true)));
                    }
                }
                
                public virtual string mes
                {
                    get
                    {
                        return ((string)(StiReport.ChangeType(this["mes"], typeof(string), true)));
                    }
                }
            }
        #endregion
        #endregion
        #endregion
    }
}
