/*
 * Exposes typed, read-only properties over one SQL data source of a Stimulsoft report, so that
 * report expressions can read each column of the current row by name. Every getter follows the
 * same path: it indexes the source with a column name, passes the raw value to
 * StiReport.ChangeType with the target type, and casts the result. The class holds no state of its
 * own and depends on the base StiSqlSource for the row being read.
 */
namespace Reports {
    using Stimulsoft.Controls;
    using Stimulsoft.Controls.Win.DotNetBar;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dictionary;
    using Stimulsoft.Report.Components;
    using System;
    using System.Drawing.Printing;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport {
        
        #region Dictionary
        public partial class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource {
            /// <summary>
            /// The string key must match the column name returned by the SQL source exactly,
            /// because it is the only link between this property and the data. Renaming the
            /// property alone leaves the lookup unchanged.
            /// </summary>
            public virtual string digemp {
                get {
                    return   ((string)(StiReport.ChangeType(this["digemp"], typeof(string), true)));
                }
            }
            
            public virtual string diremp {
                get {
                    return   ((string)(StiReport.ChangeType(this["diremp"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// The converted value is unboxed to int, so this getter yields a number only when
            /// ChangeType returns a boxed int for the column. The same holds for every int and
            /// DateTime property below.
            /// </summary>
            public virtual int regemp {
                get {
                    return   ((int)(StiReport.ChangeType(this["regemp"], typeof(int), true)));
                }
            }
            
            public virtual string ciudad {
                get {
                    return   ((string)(StiReport.ChangeType(this["ciudad"], typeof(string), true)));
                }
            }
            
            public virtual string fonemp1 {
                get {
                    return   ((string)(StiReport.ChangeType(this["fonemp1"], typeof(string), true)));
                }
            }
            
            public virtual string faxemp1 {
                get {
                    return   ((string)(StiReport.ChangeType(this["faxemp1"], typeof(string), true)));
                }
            }
            
            public virtual string emaemp {
                get {
                    return   ((string)(StiReport.ChangeType(this["emaemp"], typeof(string), true)));
                }
            }
            
            public virtual string giremp {
                get {
                    return   ((string)(StiReport.ChangeType(this["giremp"], typeof(string), true)));
                }
            }
            
            public virtual string codigo_postal {
                get {
                    return   ((string)(StiReport.ChangeType(this["codigo_postal"], typeof(string), true)));
                }
            }
            
            public virtual int codigo_actividad {
                get {
                    return   ((int)(StiReport.ChangeType(this["codigo_actividad"], typeof(int), true)));
                }
            }
            
            public virtual string nombre_rep {
                get {
                    return   ((string)(StiReport.ChangeType(this["nombre_rep"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// The same int path applies here. Changing the column to a wider type, or to text, in
            /// the source also requires changing both the typeof argument and the cast, because the
            /// two must agree.
            /// </summary>
            public virtual int rut_rep {
                get {
                    return   ((int)(StiReport.ChangeType(this["rut_rep"], typeof(int), true)));
                }
            }
            
            public virtual string dv_rep {
                get {
                    return   ((string)(StiReport.ChangeType(this["dv_rep"], typeof(string), true)));
                }
            }
            
            public virtual string giro {
                get {
                    return   ((string)(StiReport.ChangeType(this["giro"], typeof(string), true)));
                }
            }
            
            public virtual string oficina_sii {
                get {
                    return   ((string)(StiReport.ChangeType(this["oficina_sii"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// The result is a DateTime value type, so it cannot carry a missing value. It reads
            /// the column only as far as ChangeType converts it to DateTime.
            /// </summary>
            public virtual System.DateTime fecha_resol {
                get {
                    return   ((System.DateTime)(StiReport.ChangeType(this["fecha_resol"], typeof(System.DateTime), true)));
                }
            }
            
            public virtual int numero_resol {
                get {
                    return   ((int)(StiReport.ChangeType(this["numero_resol"], typeof(int), true)));
                }
            }
            
            public virtual string observaciones {
                get {
                    return   ((string)(StiReport.ChangeType(this["observaciones"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// The lookup key keeps the capital C as written. Report expressions must use the
            /// property name Comuna, which follows the same casing as the key.
            /// </summary>
            public virtual string Comuna {
                get {
                    return   ((string)(StiReport.ChangeType(this["Comuna"], typeof(string), true)));
                }
            }
            
            /// <summary>
            /// Every property is virtual and the class is partial, so another part of this class or
            /// a subclass can replace a getter's conversion without editing this list.
            /// </summary>
            public virtual string nombre_fantasia {
                get {
                    return   ((string)(StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
                }
            }
        }

		#endregion Dictionary
    }
}
