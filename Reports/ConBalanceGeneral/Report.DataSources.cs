/*
 * Defines the typed SQL data sources that feed a balance report, plus the handlers that write each
 * source's command text just before it is queried. Each nested source class exposes the current
 * row's columns as properties, converting them by column name with StiReport.ChangeType. Each
 * source is built with an empty command. Its matching Get..._SqlCommand handler fills in
 * SqlCommand and, where the query has placeholders, binds parameters from report variables such as
 * FECINI, FECFIN, UnidadIni, UnidadFin and Sucursales. A source is therefore only runnable after
 * its handler has run, and the values used are those the variables hold at that moment.
 */
using System;
using Stimulsoft.Report;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>Company header row for the page header.</summary>
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// The empty fourth argument leaves the SQL text blank at construction, so
            /// Getsp_Registro_Sel_SqlCommand must supply it. The final 30 is the command timeout in
            /// seconds. Every source class in this file uses the same constructor pattern.
            /// </summary>
            public sp_Registro_SelDataSource() : base("CONECCIONAPRIXUS", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }

            public virtual int idcomuna
            {
                get
                {
                    // Every getter in these classes reads the current row by column name and
                    // converts the value to the property's type. Renaming a column in a query
                    // therefore also means renaming the string key in its getter, or the lookup no
                    // longer matches.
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
                    // Read as int, while the other company fields around it are strings. A value
                    // in this column that cannot be converted to a number makes the getter's
                    // conversion fail.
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

            public virtual byte[] imagen1
            {
                get
                {
                    // Returned as a byte array. It is the only column in these sources that is not
                    // a scalar number or string.
                    return ((byte[])(StiReport.ChangeType(this["imagen1"], typeof(byte[]), true)));
                }
            }
        }

        /// <summary>The first business unit of the range (TODAS -1, SIN UNIDAD 0 or one of conUnidadNegocio).</summary>
        public class DatosUnidadIniDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public DatosUnidadIniDataSource() : base("CONECCIONAPRIXUS", "DatosUnidadIni", "DatosUnidadIni", "", true, false, 30)
            {
            }

            public virtual int idUniNeg
            {
                get
                {
                    // The start-of-range row's id is an int. It can be -1 or 0 as well as a real
                    // unit id, because GetDatosUnidadIni_SqlCommand adds those two fixed rows.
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

        /// <summary>The last business unit of the range.</summary>
        public class DatosUnidadFinDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public DatosUnidadFinDataSource() : base("CONECCIONAPRIXUS", "DatosUnidadFin", "DatosUnidadFin", "", true, false, 30)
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

        /// <summary>Business units to choose from.</summary>
        public class venUnidadDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public venUnidadDataSource() : base("CONECCIONAPRIXUS", "venUnidad", "venUnidad", "", true, false, 30)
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

        /// <summary>Branches to choose from (0 = TODAS).</summary>
        public class priSucursalesDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public priSucursalesDataSource() : base("CONECCIONAPRIXUS", "priSucursales", "priSucursales", "", true, false, 30)
            {
            }

            public virtual long codsuc
            {
                get
                {
                    // Branch codes are read as long, unlike the int unit ids of the business-unit
                    // sources.
                    return ((long)(StiReport.ChangeType(this["codsuc"], typeof(long), true)));
                }
            }

            public virtual string nomsuc
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["nomsuc"], typeof(string), true)));
                }
            }
        }

        /// <summary>The chosen branch.</summary>
        public class DatosSucursalDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public DatosSucursalDataSource() : base("CONECCIONAPRIXUS", "DatosSucursal", "DatosSucursal", "", true, false, 30)
            {
            }

            public virtual long codsuc
            {
                get
                {
                    return ((long)(StiReport.ChangeType(this["codsuc"], typeof(long), true)));
                }
            }

            public virtual string nomsuc
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["nomsuc"], typeof(string), true)));
                }
            }
        }

        /// <summary>One row per posting account: movements of FECINI..FECFIN, balances, inventory and result columns.</summary>
        public class sp_ConBalanceGeneralDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public sp_ConBalanceGeneralDataSource() : base("CONECCIONAPRIXUS", "sp_ConBalanceGeneral", "sp_ConBalanceGeneral", "", true, false, 30)
            {
            }

            public virtual string cuenta
            {
                get
                {
                    // The account code is kept as a string, so codes compare and sort as text, not
                    // as numbers.
                    return ((string)(StiReport.ChangeType(this["cuenta"], typeof(string), true)));
                }
            }

            public virtual string descripcion
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["descripcion"], typeof(string), true)));
                }
            }

            public virtual decimal Debitos
            {
                get
                {
                    // Amount columns are read as decimal, so sums built from them in the report
                    // use exact decimal arithmetic instead of binary floating point.
                    return ((decimal)(StiReport.ChangeType(this["Debitos"], typeof(decimal), true)));
                }
            }

            public virtual decimal Creditos
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["Creditos"], typeof(decimal), true)));
                }
            }

            public virtual decimal Deudor
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["Deudor"], typeof(decimal), true)));
                }
            }

            public virtual decimal Acreedor
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["Acreedor"], typeof(decimal), true)));
                }
            }

            public virtual decimal Activo
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["Activo"], typeof(decimal), true)));
                }
            }

            public virtual decimal Pasivo
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["Pasivo"], typeof(decimal), true)));
                }
            }

            public virtual decimal Perdida
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["Perdida"], typeof(decimal), true)));
                }
            }

            public virtual decimal Ganancia
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["Ganancia"], typeof(decimal), true)));
                }
            }

            public virtual int TipoNaturaleza
            {
                get
                {
                    // This and the following integer columns are only passed through as numbers.
                    // Nothing in this file interprets them.
                    return ((int)(StiReport.ChangeType(this["TipoNaturaleza"], typeof(int), true)));
                }
            }

            public virtual int naturaleza
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["naturaleza"], typeof(int), true)));
                }
            }

            public virtual int clase
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["clase"], typeof(int), true)));
                }
            }

            public virtual int subclase
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["subclase"], typeof(int), true)));
                }
            }

            public virtual int imputacion
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["imputacion"], typeof(int), true)));
                }
            }
        }

        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            // RutEmpresa is pasted into the command as a quoted literal. Doubling each apostrophe
            // keeps the value inside one literal, so ab'c is sent as 'ab''c'. The ?? supplies an
            // empty string when the conversion returns null, so Replace is never called on null.
            this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel '" + (this.ToString(RutEmpresa) ?? string.Empty).Replace("'", "''") + "'";
        }

        public void GetDatosUnidadIni_SqlCommand(object sender, System.EventArgs e)
        {
            // The inner UNION adds two fixed rows, -1 'TODAS' and 0 'SIN UNIDAD', to the real
            // units. Each real unit's description becomes its id, then ' - ', then its name, so id
            // 5 named Ventas gives '5 - Ventas'. The outer WHERE then keeps only the row whose
            // idUniNeg equals @unidadini.
            this.DatosUnidadIni.SqlCommand = "select * from (SELECT 'TODAS' as descripcion, -1 AS idUniNeg UNION SELECT 'SIN UNIDAD' as descripcion, 0 AS idUniNeg UNION SELECT convert(varchar, idUniNeg) + ' - ' + descripcion as descripcion, idUniNeg FROM conUnidadNegocio) as t where t.idUniNeg = @unidadini";
            // UnidadIni is read when this handler runs. It is bound as a parameter rather than
            // pasted into the SQL text.
            this.DatosUnidadIni.Parameters["@unidadini"].ParameterValue = UnidadIni;
        }

        public void GetDatosUnidadFin_SqlCommand(object sender, System.EventArgs e)
        {
            // This query reads conUnidadNegocio directly, without the two fixed rows and without
            // the 'id - name' formatting. The descripcion here is the stored name as it is.
            this.DatosUnidadFin.SqlCommand = "SELECT idUniNeg, descripcion FROM conUnidadNegocio where idUniNeg = @unidadfin";
            // UnidadFin is bound the same way as the start of the range, at the time the handler
            // runs.
            this.DatosUnidadFin.Parameters["@unidadfin"].ParameterValue = UnidadFin;
        }

        public void GetvenUnidad_SqlCommand(object sender, System.EventArgs e)
        {
            // This builds the same list as the start-of-range query, but without a filter. ORDER
            // BY applies to the whole union, so TODAS (-1) comes first, then SIN UNIDAD (0), then
            // the units in id order.
            this.venUnidad.SqlCommand = "SELECT 'TODAS' as descripcion, -1 AS idUniNeg UNION SELECT 'SIN UNIDAD' as descripcion, 0 AS idUniNeg UNION SELECT convert(varchar, idUniNeg) + ' - ' + descripcion as descripcion, idUniNeg FROM conUnidadNegocio ORDER BY idUniNeg";
        }

        public void GetpriSucursales_SqlCommand(object sender, System.EventArgs e)
        {
            // A fixed 0 'TODAS' row is prepended to the branch list. There is no ORDER BY, so the
            // order of the rows is left to the server.
            this.priSucursales.SqlCommand = "SELECT 0 AS codsuc, 'TODAS' as nomsuc UNION SELECT codsuc, nomsuc FROM priSucursales";
        }

        public void GetDatosSucursal_SqlCommand(object sender, System.EventArgs e)
        {
            // Only the matching branch row is selected. The code comes from a parameter, not from
            // text joined into the query.
            this.DatosSucursal.SqlCommand = "select codsuc, nomsuc from priSucursales where codsuc = @sucursal";
            // Sucursales is read when this handler runs, so the chosen branch must be set before
            // this source is fetched.
            this.DatosSucursal.Parameters["@sucursal"].ParameterValue = Sucursales;
        }

        public void Getsp_ConBalanceGeneral_SqlCommand(object sender, System.EventArgs e)
        {
            // The four placeholders are positional, so their order here must match the procedure's
            // parameter order.
            this.sp_ConBalanceGeneral.SqlCommand = "execute sp_ConBalanceGeneral @fecini, @fecfin, @solosaldo, @solomov";
            // FECINI and FECFIN bound the movement period that the procedure reports on.
            this.sp_ConBalanceGeneral.Parameters["@fecini"].ParameterValue = FECINI;
            this.sp_ConBalanceGeneral.Parameters["@fecfin"].ParameterValue = FECFIN;
            // Both flag parameters are fixed at 0 on every run. No report variable changes them,
            // so this report always asks the procedure for the same mode.
            this.sp_ConBalanceGeneral.Parameters["@solosaldo"].ParameterValue = 0;
            this.sp_ConBalanceGeneral.Parameters["@solomov"].ParameterValue = 0;
        }
    }
}
