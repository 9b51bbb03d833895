// Report "Análisis de Item de Gasto": what the handlers read: the data-source classes,
// their SqlCommand handlers and the render-time totals of the texts that print "#%#{Sum(...)}" values.
using System;
using Stimulsoft.Report;

namespace Reports
{
    public partial class Informe : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Typed view of the company row returned by sp_Registro_Sel, which Text45 reads. The empty
        /// command text given to the base constructor is replaced at render time by
        /// Getsp_Registro_Sel_SqlCommand.
        /// </summary>
        public class sp_Registro_SelDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public sp_Registro_SelDataSource() :
                    base("Conexión", "sp_Registro_Sel", "sp_Registro_Sel", "", true, false, 30)
            {
            }

            public virtual string nombre_fantasia
            {
                get
                {
                    // The indexer key must match the procedure's result column name exactly. The
                    // value is passed through ChangeType before the cast, so the cast applies to
                    // the converted value.
                    return ((string)(StiReport.ChangeType(this["nombre_fantasia"], typeof(string), true)));
                }
            }
        }

        /// <summary>
        /// Row-level source with one row per journal line. Its cuenta and codItem feed the account
        /// and item grouping keys, and its debe and haber feed every sum updated in
        /// DataBand1__Rendering and Datasp_conAnalisisCtaCte__Rendering.
        /// </summary>
        public class sp_conAnalisisItemDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public sp_conAnalisisItemDataSource() :
                    base("Conexión", "sp_conAnalisisItem", "sp_conAnalisisItem", "", true, false, 30)
            {
            }

            public virtual string Item
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["Item"], typeof(string), true)));
                }
            }

            public virtual string NombreCuenta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["NombreCuenta"], typeof(string), true)));
                }
            }

            public virtual string TipoComprobante
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["TipoComprobante"], typeof(string), true)));
                }
            }

            /// <summary>
            /// The item grouping key read by GroupHeaderBand4__GetValue, and the code printed by
            /// Text54 and Text65.
            /// </summary>
            public virtual int codItem
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["codItem"], typeof(int), true)));
                }
            }

            public virtual string cuenta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["cuenta"], typeof(string), true)));
                }
            }

            /// <summary>
            /// Debit amount of the current row. Each row's value is added to several aggregate
            /// services at once, one for each level of total.
            /// </summary>
            public virtual decimal debe
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["debe"], typeof(decimal), true)));
                }
            }

            public virtual System.DateTime fecha
            {
                get
                {
                    return ((System.DateTime)(StiReport.ChangeType(this["fecha"], typeof(System.DateTime), true)));
                }
            }

            public virtual string glosa_linea
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["glosa_linea"], typeof(string), true)));
                }
            }

            /// <summary>
            /// Credit amount of the current row. It is the subtracted side of every balance in this
            /// report.
            /// </summary>
            public virtual decimal haber
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["haber"], typeof(decimal), true)));
                }
            }

            public virtual int linea
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["linea"], typeof(int), true)));
                }
            }

            public virtual long numero
            {
                get
                {
                    return ((long)(StiReport.ChangeType(this["numero"], typeof(long), true)));
                }
            }

            public virtual int tipo
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["tipo"], typeof(int), true)));
                }
            }
        }

        /// <summary>
        /// Totals source with one row per expense item. DataBand3__Rendering reads its debe and
        /// haber, so Text140 to Text142 add up these rows and not the journal lines.
        /// </summary>
        public class sp_conAnalisisItem_ItemDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public sp_conAnalisisItem_ItemDataSource() :
                    base("Conexión", "sp_conAnalisisItem_Item", "sp_conAnalisisItem_Item", "", true, false, 30)
            {
            }

            public virtual string Item
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["Item"], typeof(string), true)));
                }
            }

            public virtual int codItem
            {
                get
                {
                    return ((int)(StiReport.ChangeType(this["codItem"], typeof(int), true)));
                }
            }

            public virtual decimal debe
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["debe"], typeof(decimal), true)));
                }
            }

            public virtual decimal haber
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["haber"], typeof(decimal), true)));
                }
            }
        }

        /// <summary>
        /// Totals source with one row per account. Only DataBand2__Rendering reads it, feeding
        /// Text125 to Text127.
        /// </summary>
        public class sp_conAnalisisItem_CuentaDataSource : Stimulsoft.Report.Dictionary.StiSqlSource
        {
            public sp_conAnalisisItem_CuentaDataSource() :
                    base("Conexión", "sp_conAnalisisItem_Cuenta", "sp_conAnalisisItem_Cuenta", "", true, false, 30)
            {
            }

            public virtual string NombreCuenta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["NombreCuenta"], typeof(string), true)));
                }
            }

            public virtual string cuenta
            {
                get
                {
                    return ((string)(StiReport.ChangeType(this["cuenta"], typeof(string), true)));
                }
            }

            public virtual decimal debe
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["debe"], typeof(decimal), true)));
                }
            }

            public virtual decimal haber
            {
                get
                {
                    return ((decimal)(StiReport.ChangeType(this["haber"], typeof(decimal), true)));
                }
            }
        }

        /// <summary>
        /// The company identifier is spliced into the command text rather than bound as a
        /// parameter, so each single quote in it is doubled to keep the literal closed. For
        /// example, ab'c becomes execute sp_Registro_Sel 'ab''c'. If the conversion yields null,
        /// the ?? turns it into an empty string and the command becomes execute sp_Registro_Sel ''.
        /// </summary>
        public void Getsp_Registro_Sel_SqlCommand(object sender, System.EventArgs e)
        {
            this.sp_Registro_Sel.SqlCommand = "execute sp_Registro_Sel '" + (ToString(this.RutEmpresa) ?? "").Replace("'", "''") + "'";
        }

        /// <summary>
        /// The six range fields are bound as named parameters, so their values never enter the
        /// command text. Each name in the command must also exist in the source's Parameters
        /// collection for the indexer lookups below.
        /// </summary>
        public void Getsp_conAnalisisItem_SqlCommand(object sender, System.EventArgs e)
        {
            this.sp_conAnalisisItem.SqlCommand = "execute sp_conAnalisisItem @fecini, @fecfin, @ctaini, @ctafin, @itemini, @itemfin";
            this.sp_conAnalisisItem.Parameters["@fecini"].ParameterValue = this.FECINI;
            this.sp_conAnalisisItem.Parameters["@fecfin"].ParameterValue = this.FECFIN;
            this.sp_conAnalisisItem.Parameters["@ctaini"].ParameterValue = this.CTAINI;
            this.sp_conAnalisisItem.Parameters["@ctafin"].ParameterValue = this.CTAFIN;
            this.sp_conAnalisisItem.Parameters["@itemini"].ParameterValue = this.ITEMINI;
            this.sp_conAnalisisItem.Parameters["@itemfin"].ParameterValue = this.ITEMFIN;
        }

        /// <summary>
        /// Uses the same six range fields as the row-level source, so the per-item totals and the
        /// journal lines are filtered by the same dates, accounts and items.
        /// </summary>
        public void Getsp_conAnalisisItem_Item_SqlCommand(object sender, System.EventArgs e)
        {
            this.sp_conAnalisisItem_Item.SqlCommand = "execute sp_conAnalisisItem_Item @fecini, @fecfin, @ctaini, @ctafin, @itemini, @itemfin";
            this.sp_conAnalisisItem_Item.Parameters["@fecini"].ParameterValue = this.FECINI;
            this.sp_conAnalisisItem_Item.Parameters["@fecfin"].ParameterValue = this.FECFIN;
            this.sp_conAnalisisItem_Item.Parameters["@ctaini"].ParameterValue = this.CTAINI;
            this.sp_conAnalisisItem_Item.Parameters["@ctafin"].ParameterValue = this.CTAFIN;
            this.sp_conAnalisisItem_Item.Parameters["@itemini"].ParameterValue = this.ITEMINI;
            this.sp_conAnalisisItem_Item.Parameters["@itemfin"].ParameterValue = this.ITEMFIN;
        }

        /// <summary>
        /// Again the same six ranges, which keeps the per-account totals consistent with the other
        /// two sources.
        /// </summary>
        public void Getsp_conAnalisisItem_Cuenta_SqlCommand(object sender, System.EventArgs e)
        {
            this.sp_conAnalisisItem_Cuenta.SqlCommand = "execute sp_conAnalisisItem_Cuenta @fecini, @fecfin, @ctaini, @ctafin, @itemini, @itemfin";
            this.sp_conAnalisisItem_Cuenta.Parameters["@fecini"].ParameterValue = this.FECINI;
            this.sp_conAnalisisItem_Cuenta.Parameters["@fecfin"].ParameterValue = this.FECFIN;
            this.sp_conAnalisisItem_Cuenta.Parameters["@ctaini"].ParameterValue = this.CTAINI;
            this.sp_conAnalisisItem_Cuenta.Parameters["@ctafin"].ParameterValue = this.CTAFIN;
            this.sp_conAnalisisItem_Cuenta.Parameters["@itemini"].ParameterValue = this.ITEMINI;
            this.sp_conAnalisisItem_Cuenta.Parameters["@itemfin"].ParameterValue = this.ITEMFIN;
        }

        /// <summary>
        /// Called through the delegate that GroupHeaderBand1__EndRender sets. Text32_Sum holds the
        /// credit total that Datasp_conAnalisisCtaCte__Rendering collected. It is converted to
        /// decimal and then formatted with Text32's own format.
        /// </summary>
        public string Text32_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return this.Text32.TextFormat.Format(this.CheckExcelValue(sender, ((decimal)(StiReport.ChangeType(this.Text32_Sum.GetValue(), typeof(decimal), true)))));
        }

        /// <summary>
        /// Starts a new expense-item group. Init clears the four services before the group's first
        /// row reaches DataBand1__Rendering. Without it, the totals of one item would carry into
        /// the next. Clearing TextValue drops any text left from the previous group.
        /// </summary>
        public void GroupHeaderBand4__BeginRender(object sender, System.EventArgs e)
        {
            this.Text48_Sum.Init();
            this.Text48.TextValue = "";
            this.Text49_Sum.Init();
            this.Text49.TextValue = "";
            this.Text50_Sum1.Init();
            this.Text50.TextValue = "";
            this.Text50_Sum2.Init();
            this.Text50.TextValue = "";
        }

        // The account footer's totals (Text81-83, GroupFooterBand4) start and end with the account group, GroupHeaderBand2.
        public void GroupHeaderBand2__BeginRender(object sender, System.EventArgs e)
        {
            this.Text81_Sum.Init();
            this.Text81.TextValue = "";
            this.Text82_Sum.Init();
            this.Text82.TextValue = "";
            this.Text83_Sum1.Init();
            this.Text83.TextValue = "";
            this.Text83_Sum2.Init();
            this.Text83.TextValue = "";
        }

        /// <summary>
        /// Resetting at the start of DataBand1 scopes Text84 to Text86 to one full run of the band.
        /// They therefore hold the grand totals, even though they are fed from the same rows as the
        /// item and account sums.
        /// </summary>
        public void DataBand1__BeginRender(object sender, System.EventArgs e)
        {
            this.Text84_Sum.Init();
            this.Text84.TextValue = "";
            this.Text85_Sum.Init();
            this.Text85.TextValue = "";
            this.Text86_Sum1.Init();
            this.Text86.TextValue = "";
            this.Text86_Sum2.Init();
            this.Text86.TextValue = "";
        }

        /// <summary>
        /// Same reset pattern for the per-account page. The scope is one run of DataBand2.
        /// </summary>
        public void DataBand2__BeginRender(object sender, System.EventArgs e)
        {
            this.Text125_Sum.Init();
            this.Text125.TextValue = "";
            this.Text126_Sum.Init();
            this.Text126.TextValue = "";
            this.Text127_Sum1.Init();
            this.Text127.TextValue = "";
            this.Text127_Sum2.Init();
            this.Text127.TextValue = "";
        }

        /// <summary>
        /// Same reset for the per-item page, scoped to one run of DataBand3.
        /// </summary>
        public void DataBand3__BeginRender(object sender, System.EventArgs e)
        {
            this.Text140_Sum.Init();
            this.Text140.TextValue = "";
            this.Text141_Sum.Init();
            this.Text141.TextValue = "";
            this.Text142_Sum1.Init();
            this.Text142.TextValue = "";
            this.Text142_Sum2.Init();
            this.Text142.TextValue = "";
        }

        // The account header's totals (Text71, Text72 and the balance Text74, GroupHeaderBand3) start and end with the account group.
        public void GroupHeaderBand3__BeginRender(object sender, System.EventArgs e)
        {
            // Text74 has two services, one for debits and one for credits. Its balance can only be
            // computed at the end, from both.
            this.Text71_Sum.Init();
            this.Text71.TextValue = "";
            this.Text72_Sum.Init();
            this.Text72.TextValue = "";
            this.Text74_Sum1.Init();
            this.Text74.TextValue = "";
            this.Text74_Sum2.Init();
            this.Text74.TextValue = "";
        }

        /// <summary>
        /// Only the debit and credit services are reset here. No balance pair is tied to this group
        /// in this handler.
        /// </summary>
        public void GroupHeaderBand1__BeginRender(object sender, System.EventArgs e)
        {
            this.Text31_Sum.Init();
            this.Text31.TextValue = "";
            this.Text32_Sum.Init();
            this.Text32.TextValue = "";
        }

        /// <summary>
        /// Once the item group has been rendered, each text is pointed at its _GetValue_End method.
        /// The deferred #%#{...} placeholder is then resolved from the sums collected during the
        /// group.
        /// </summary>
        public void GroupHeaderBand4__EndRender(object sender, System.EventArgs e)
        {
            this.Text48.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text48_GetValue_End));
            this.Text49.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text49_GetValue_End));
            this.Text50.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text50_GetValue_End));
        }

        /// <summary>
        /// Same binding for the account footer totals, done when the account group ends.
        /// </summary>
        public void GroupHeaderBand2__EndRender(object sender, System.EventArgs e)
        {
            this.Text81.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text81_GetValue_End));
            this.Text82.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text82_GetValue_End));
            this.Text83.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text83_GetValue_End));
        }

        /// <summary>
        /// Binds the grand totals once DataBand1 has finished, after every row has been added.
        /// </summary>
        public void DataBand1__EndRender(object sender, System.EventArgs e)
        {
            this.Text84.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text84_GetValue_End));
            this.Text85.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text85_GetValue_End));
            this.Text86.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text86_GetValue_End));
        }

        public void DataBand2__EndRender(object sender, System.EventArgs e)
        {
            this.Text125.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text125_GetValue_End));
            this.Text126.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text126_GetValue_End));
            this.Text127.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text127_GetValue_End));
        }

        public void DataBand3__EndRender(object sender, System.EventArgs e)
        {
            this.Text140.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text140_GetValue_End));
            this.Text141.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text141_GetValue_End));
            this.Text142.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text142_GetValue_End));
        }

        public void GroupHeaderBand3__EndRender(object sender, System.EventArgs e)
        {
            this.Text71.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text71_GetValue_End));
            this.Text72.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text72_GetValue_End));
            this.Text74.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text74_GetValue_End));
        }

        public void GroupHeaderBand1__EndRender(object sender, System.EventArgs e)
        {
            this.Text31.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text31_GetValue_End));
            this.Text32.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text32_GetValue_End));
        }

        /// <summary>
        /// Runs once per journal line. The same debe and haber are added at three levels: the item
        /// group (Text48 to Text50), the account group (Text81 to Text83) and the band-wide grand
        /// total (Text84 to Text86). For example, an item with rows of debit 200 and 300 and a
        /// credit of 50 ends with Text48 at 500, Text49 at 50 and a Text50 balance of 450.
        /// </summary>
        public void DataBand1__Rendering(object sender, System.EventArgs e)
        {
            // Each balance text has two services, Sum1 for debit and Sum2 for credit. The end
            // method later subtracts Sum2 from Sum1.
            this.Text48_Sum.CalcItem(this.sp_conAnalisisItem.debe);
            this.Text49_Sum.CalcItem(this.sp_conAnalisisItem.haber);
            this.Text50_Sum1.CalcItem(this.sp_conAnalisisItem.debe);
            this.Text50_Sum2.CalcItem(this.sp_conAnalisisItem.haber);
            this.Text81_Sum.CalcItem(this.sp_conAnalisisItem.debe);
            this.Text82_Sum.CalcItem(this.sp_conAnalisisItem.haber);
            this.Text83_Sum1.CalcItem(this.sp_conAnalisisItem.debe);
            this.Text83_Sum2.CalcItem(this.sp_conAnalisisItem.haber);
            this.Text84_Sum.CalcItem(this.sp_conAnalisisItem.debe);
            this.Text85_Sum.CalcItem(this.sp_conAnalisisItem.haber);
            this.Text86_Sum1.CalcItem(this.sp_conAnalisisItem.debe);
            this.Text86_Sum2.CalcItem(this.sp_conAnalisisItem.haber);
        }

        /// <summary>
        /// Per-account rows feed only the per-account page totals. Its two balance services follow
        /// the same Sum1 minus Sum2 rule.
        /// </summary>
        public void DataBand2__Rendering(object sender, System.EventArgs e)
        {
            this.Text125_Sum.CalcItem(this.sp_conAnalisisItem_Cuenta.debe);
            this.Text126_Sum.CalcItem(this.sp_conAnalisisItem_Cuenta.haber);
            this.Text127_Sum1.CalcItem(this.sp_conAnalisisItem_Cuenta.debe);
            this.Text127_Sum2.CalcItem(this.sp_conAnalisisItem_Cuenta.haber);
        }

        /// <summary>
        /// Per-item rows feed only the per-item page totals, in the same debit, credit and balance
        /// layout.
        /// </summary>
        public void DataBand3__Rendering(object sender, System.EventArgs e)
        {
            this.Text140_Sum.CalcItem(this.sp_conAnalisisItem_Item.debe);
            this.Text141_Sum.CalcItem(this.sp_conAnalisisItem_Item.haber);
            this.Text142_Sum1.CalcItem(this.sp_conAnalisisItem_Item.debe);
            this.Text142_Sum2.CalcItem(this.sp_conAnalisisItem_Item.haber);
        }

        /// <summary>
        /// Despite the band's name, the values come from sp_conAnalisisItem's current row. They
        /// feed the account header sums Text71 to Text74 and the group totals Text31 and Text32.
        /// </summary>
        public void Datasp_conAnalisisCtaCte__Rendering(object sender, System.EventArgs e)
        {
            this.Text71_Sum.CalcItem(this.sp_conAnalisisItem.debe);
            this.Text72_Sum.CalcItem(this.sp_conAnalisisItem.haber);
            this.Text74_Sum1.CalcItem(this.sp_conAnalisisItem.debe);
            this.Text74_Sum2.CalcItem(this.sp_conAnalisisItem.haber);
            this.Text31_Sum.CalcItem(this.sp_conAnalisisItem.debe);
            this.Text32_Sum.CalcItem(this.sp_conAnalisisItem.haber);
        }

        /// <summary>
        /// These four texts are bound at the very end of the report. That is the point where the
        /// total page count, which page-number placeholders such as Text9 need, is finally known.
        /// </summary>
        public void InformeWordsToEnd__EndRender(object sender, System.EventArgs e)
        {
            this.Text9.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text9_GetValue_End));
            this.Text99.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text99_GetValue_End));
            this.Text129.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text129_GetValue_End));
            this.Text12.SetText(new Stimulsoft.Report.Components.StiGetValue(this.Text12_GetValue_End));
        }
    }
}
