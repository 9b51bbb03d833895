/*
 * Declares typed row accessors for the SQL data sources of a Stimulsoft report, nested inside the
 * partial Report class. Each source class derives from StiSqlSource and exposes one read-only
 * property per result column. Every getter looks the column up by name on the source's current
 * row, converts it with StiReport.ChangeType to the property's type and then casts it. Each
 * constructor in this region binds its source to the connection named ConexiónPeldarexAlremex and
 * gives the name and alias by which report expressions reach it. Most sources repeat the key
 * columns periodo, mes, tipo and numero, and most of those also carry linea and cuenta.
 */
using Stimulsoft.Base;
using Stimulsoft.Controls;
using Stimulsoft.Controls.Win.DotNetBar;
using Stimulsoft.Controls.Win.DotNetBar.Metro;
using Stimulsoft.Controls.Win.DotNetBar.Rendering;
using Stimulsoft.Report;
using Stimulsoft.Report.Components;
using System.Collections.Generic;
using System.Drawing.Design;
using System.Xml.Serialization;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        #region Dictionary
        public partial class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// The column getters of this source follow the same pattern as every other source
            /// here. Each one reads the value from the current row by the column name written in
            /// the string literal. The property name and the literal must stay identical. Renaming
            /// only one of them makes the getter look up a column the result set does not have.
            /// </summary>
            public virtual int numero_resol
            {
                get
                {
                    // ChangeType receives the raw cell value and the target type, and the true
                    // argument is its convert-nulls flag. The (int) cast then unboxes the result.
                    // If ChangeType returns anything other than a boxed int, the cast throws when
                    // the report reads this field.
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"numero_resol"], typeof(int), true);
                }
            }

            /// <summary>
            /// String columns go through the same conversion, with typeof(string) as the target and
            /// a reference cast on the result.
            /// </summary>
            public virtual string observaciones
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"observaciones"], typeof(string), true);
                }
            }

            public virtual string Comuna
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"Comuna"], typeof(string), true);
                }
            }

            public virtual string nombre_fantasia
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"nombre_fantasia"], typeof(string), true);
                }
            }
        }

        /// <summary>
        /// Exposes the key set that the other check sources here repeat: periodo, mes, tipo and
        /// numero, plus linea and cuenta. The constructor passes the connection name first, and the
        /// stored procedure name as both the source name and the alias.
        /// </summary>
        public class sp_conTestDatosCuentasComprobantesDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// Binds to the stored procedure on the ConexiónPrixusAlremex connection. The name in
            /// source, the name and the alias are all the procedure name, so report expressions
            /// refer to it by that name.
            /// </summary>
            public sp_conTestDatosCuentasComprobantesDataSource()
                : base("ConexiónPeldarexAlremex", "sp_conTestDatosCuentasComprobantes", "sp_conTestDatosCuentasComprobantes", "", true, false, 30)
            {
            }
            /// <summary>
            /// periodo, mes and tipo are all read as int. A column whose values fall outside the
            /// int range could not be cast here, because the getter unboxes straight to int.
            /// </summary>
            public virtual int periodo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"periodo"], typeof(int), true);
                }
            }

            public virtual int mes
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"mes"], typeof(int), true);
                }
            }

            public virtual int tipo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"tipo"], typeof(int), true);
                }
            }

            /// <summary>
            /// numero is converted to long, not int, in this source and in every other source that
            /// has it. Any expression comparing numero across sources therefore works with long
            /// values.
            /// </summary>
            public virtual long numero
            {
                get
                {
                    return (long)Stimulsoft.Report.StiReport.ChangeType(this[@"numero"], typeof(long), true);
                }
            }

            /// <summary>
            /// linea and cuenta come after the key columns. Together they identify one line within
            /// a document in the sources that carry them.
            /// </summary>
            public virtual int linea
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"linea"], typeof(int), true);
                }
            }

            public virtual string cuenta
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"cuenta"], typeof(string), true);
                }
            }
        }

        /// <summary>
        /// Repeats the key and line columns and adds three more: item, marca and itemExist. The
        /// last of these is returned as text, not as a number or a boolean.
        /// </summary>
        public class sp_conTestDatosItemComprobantesDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// The arguments go to StiSqlSource in this order: the connection name, the source
            /// name, the alias, an SQL command string, two flags and 30. Across the sources here,
            /// only the source name and the alias change. The trailing arguments are the same in
            /// every constructor.
            /// </summary>
            public sp_conTestDatosItemComprobantesDataSource()
                : base("ConexiónPeldarexAlremex", "sp_conTestDatosItemComprobantes", "sp_conTestDatosItemComprobantes", "", true, false, 30)
            {
            }
            public virtual int periodo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"periodo"], typeof(int), true);
                }
            }

            public virtual int mes
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"mes"], typeof(int), true);
                }
            }

            public virtual int tipo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"tipo"], typeof(int), true);
                }
            }

            public virtual long numero
            {
                get
                {
                    return (long)Stimulsoft.Report.StiReport.ChangeType(this[@"numero"], typeof(long), true);
                }
            }

            public virtual int linea
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"linea"], typeof(int), true);
                }
            }

            public virtual string cuenta
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"cuenta"], typeof(string), true);
                }
            }

            public virtual int item
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"item"], typeof(int), true);
                }
            }

            /// <summary>
            /// marca is an int column here, and it is an int column again in the business-unit
            /// source below.
            /// </summary>
            public virtual int marca
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"marca"], typeof(int), true);
                }
            }

            /// <summary>
            /// itemExist is declared as string, so report expressions must compare it as text.
            /// ChangeType converts whatever the procedure returns before the reference cast.
            /// </summary>
            public virtual string itemExist
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"itemExist"], typeof(string), true);
                }
            }
        }

        /// <summary>
        /// Same layout as the item source, with uni_negocio and uninegExist in place of item and
        /// itemExist. Both end with an int marca and a string existence column.
        /// </summary>
        public class sp_conTestDatosUninegPlanCuentasDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// Only the procedure name differs from the other constructors. The connection, the
            /// flags and the trailing 30 are unchanged.
            /// </summary>
            public sp_conTestDatosUninegPlanCuentasDataSource()
                : base("ConexiónPeldarexAlremex", "sp_conTestDatosUninegPlanCuentas", "sp_conTestDatosUninegPlanCuentas", "", true, false, 30)
            {
            }
            public virtual int periodo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"periodo"], typeof(int), true);
                }
            }

            public virtual int mes
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"mes"], typeof(int), true);
                }
            }

            public virtual int tipo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"tipo"], typeof(int), true);
                }
            }

            public virtual long numero
            {
                get
                {
                    return (long)Stimulsoft.Report.StiReport.ChangeType(this[@"numero"], typeof(long), true);
                }
            }

            public virtual int linea
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"linea"], typeof(int), true);
                }
            }

            public virtual string cuenta
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"cuenta"], typeof(string), true);
                }
            }

            /// <summary>
            /// uni_negocio is read as int through the same ChangeType-then-cast path as the key
            /// columns.
            /// </summary>
            public virtual int uni_negocio
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"uni_negocio"], typeof(int), true);
                }
            }

            public virtual int marca
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"marca"], typeof(int), true);
                }
            }

            /// <summary>
            /// uninegExist is text, like itemExist, and is converted to string before the cast.
            /// </summary>
            public virtual string uninegExist
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"uninegExist"], typeof(string), true);
                }
            }
        }

        /// <summary>
        /// Unlike the other sources, this one is bound to a connection named Verdadero, not
        /// ConexiónPrixusAlremex. Its only column is an int named response.
        /// </summary>
        public class VerdaderoDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            /// <summary>
            /// The connection name here is the same ConexiónPeldarexAlremex used by every other
            /// constructor in this region. Only the source name and the alias are Verdadero.
            /// </summary>
            public VerdaderoDataSource()
                : base("ConexiónPeldarexAlremex", "Verdadero", "Verdadero", "", true, false, 30)
            {
            }
            /// <summary>
            /// response is the only column this source declares. It is converted to int like the
            /// other numeric columns.
            /// </summary>
            public virtual int response
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"response"], typeof(int), true);
                }
            }
        }

        /// <summary>
        /// Unlike the line-level sources, this one has no linea or cuenta column. Each row is keyed
        /// only by periodo, mes, tipo and numero and carries three decimal amounts.
        /// </summary>
        public class sp_conTestDatosComprobanteDescuadradoDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public sp_conTestDatosComprobanteDescuadradoDataSource()
                : base("ConexiónPeldarexAlremex", "sp_conTestDatosComprobanteDescuadrado", "sp_conTestDatosComprobanteDescuadrado", "", true, false, 30)
            {
            }
            public virtual int periodo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"periodo"], typeof(int), true);
                }
            }

            public virtual int mes
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"mes"], typeof(int), true);
                }
            }

            public virtual int tipo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"tipo"], typeof(int), true);
                }
            }

            public virtual long numero
            {
                get
                {
                    return (long)Stimulsoft.Report.StiReport.ChangeType(this[@"numero"], typeof(long), true);
                }
            }

            /// <summary>
            /// debe and haber are read as decimal, so amounts keep their exact decimal digits
            /// instead of passing through floating point.
            /// </summary>
            public virtual decimal debe
            {
                get
                {
                    return (decimal)Stimulsoft.Report.StiReport.ChangeType(this[@"debe"], typeof(decimal), true);
                }
            }

            public virtual decimal haber
            {
                get
                {
                    return (decimal)Stimulsoft.Report.StiReport.ChangeType(this[@"haber"], typeof(decimal), true);
                }
            }

            /// <summary>
            /// diferencia is read from the result set like any other column. Nothing here computes
            /// it from debe and haber, so its value is whatever the procedure returns.
            /// </summary>
            public virtual decimal diferencia
            {
                get
                {
                    return (decimal)Stimulsoft.Report.StiReport.ChangeType(this[@"diferencia"], typeof(decimal), true);
                }
            }
        }

        /// <summary>
        /// The widest source here. After the key and line columns come five groups: ctacte, moneda,
        /// analisis and flujo each have a value, a marca column and an error column. The documento
        /// group has num_docto as its value instead.
        /// </summary>
        public class sp_conTestDatosMarcasComprobanteDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public sp_conTestDatosMarcasComprobanteDataSource()
                : base("ConexiónPeldarexAlremex", "sp_conTestDatosMarcasComprobante", "sp_conTestDatosMarcasComprobante", "", true, false, 30)
            {
            }
            public virtual int periodo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"periodo"], typeof(int), true);
                }
            }

            public virtual int mes
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"mes"], typeof(int), true);
                }
            }

            public virtual int tipo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"tipo"], typeof(int), true);
                }
            }

            public virtual long numero
            {
                get
                {
                    return (long)Stimulsoft.Report.StiReport.ChangeType(this[@"numero"], typeof(long), true);
                }
            }

            public virtual int linea
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"linea"], typeof(int), true);
                }
            }

            public virtual string cuenta
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"cuenta"], typeof(string), true);
                }
            }

            /// <summary>
            /// ctacte opens the first group, and marcaCtacte and errorCtacte follow it. moneda,
            /// analisis and flujo repeat this value, marca, error order further down.
            /// </summary>
            public virtual int ctacte
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"ctacte"], typeof(int), true);
                }
            }

            public virtual int marcaCtacte
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"marcaCtacte"], typeof(int), true);
                }
            }

            public virtual int errorCtacte
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"errorCtacte"], typeof(int), true);
                }
            }

            /// <summary>
            /// num_docto is the only long column outside the keys. It is the value of the documento
            /// group, and marcaDocumento and errorDocumento follow it.
            /// </summary>
            public virtual long num_docto
            {
                get
                {
                    return (long)Stimulsoft.Report.StiReport.ChangeType(this[@"num_docto"], typeof(long), true);
                }
            }

            public virtual int marcaDocumento
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"marcaDocumento"], typeof(int), true);
                }
            }

            /// <summary>
            /// Every marca and error column in this source is read as int through the same
            /// ChangeType-then-cast path as the key columns.
            /// </summary>
            public virtual int errorDocumento
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"errorDocumento"], typeof(int), true);
                }
            }

            public virtual int moneda
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"moneda"], typeof(int), true);
                }
            }

            public virtual int marcaMoneda
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"marcaMoneda"], typeof(int), true);
                }
            }

            public virtual int errorMoneda
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"errorMoneda"], typeof(int), true);
                }
            }

            public virtual int analisis
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"analisis"], typeof(int), true);
                }
            }

            public virtual int marcaAnalisis
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"marcaAnalisis"], typeof(int), true);
                }
            }

            public virtual int errorAnalisis
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"errorAnalisis"], typeof(int), true);
                }
            }

            /// <summary>
            /// The flujo group is the last one, and it ends the column list of this source.
            /// </summary>
            public virtual int flujo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"flujo"], typeof(int), true);
                }
            }

            public virtual int marcaFlujo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"marcaFlujo"], typeof(int), true);
                }
            }

            public virtual int errorFlujo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"errorFlujo"], typeof(int), true);
                }
            }
        }

        /// <summary>
        /// Carries the key and line columns plus ctacte and the text column ctacteExist. This
        /// follows the same pattern as the item and business-unit sources.
        /// </summary>
        public class sp_conTestDatosCtacteComprobantesDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public sp_conTestDatosCtacteComprobantesDataSource()
                : base("ConexiónPeldarexAlremex", "sp_conTestDatosCtacteComprobantes", "sp_conTestDatosCtacteComprobantes", "", true, false, 30)
            {
            }
            public virtual int periodo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"periodo"], typeof(int), true);
                }
            }

            public virtual int mes
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"mes"], typeof(int), true);
                }
            }

            public virtual int tipo
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"tipo"], typeof(int), true);
                }
            }

            public virtual long numero
            {
                get
                {
                    return (long)Stimulsoft.Report.StiReport.ChangeType(this[@"numero"], typeof(long), true);
                }
            }

            public virtual int linea
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"linea"], typeof(int), true);
                }
            }

            public virtual string cuenta
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"cuenta"], typeof(string), true);
                }
            }

            /// <summary>
            /// ctacte is an int here, as it is in the marks source above.
            /// </summary>
            public virtual int ctacte
            {
                get
                {
                    return (int)Stimulsoft.Report.StiReport.ChangeType(this[@"ctacte"], typeof(int), true);
                }
            }

            /// <summary>
            /// ctacteExist is converted to string before the reference cast, like the other
            /// existence columns.
            /// </summary>
            public virtual string ctacteExist
            {
                get
                {
                    return (string)Stimulsoft.Report.StiReport.ChangeType(this[@"ctacteExist"], typeof(string), true);
                }
            }
        }
        #endregion

    }
}
