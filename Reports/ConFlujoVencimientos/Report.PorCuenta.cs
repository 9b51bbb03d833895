/*
 * Supplies the text shown by the components of a "Flujo de Vencimientos de Documentos" report:
 * title and parameter captions, ageing-bucket column titles built from T1 to T5, per-row fields
 * from sp_conAnalisisCtaCte, and totals. Totals use a two-step pattern: a GetValue handler stores
 * a #%# expression with StoreToPrinted set, and the matching _GetValue_End method later returns
 * the formatted number read from that component's _Sum aggregate. Group totals are scoped to
 * GroupHeaderBand3 through GroupHeaderBand6, while the "Total Informe" figures are running sums
 * over DataBand1 or DataBand2. Two Conditions handlers test Condicion with opposite comparisons,
 * so each value of it blanks and disables one of two sets of components.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Data;
using Stimulsoft.Controls;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Report;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Components;

namespace Reports
{
    public partial class Report : StiReport
    {
        #region StiReport Designer generated code - do not modify

        /// <summary>
        /// Defers the tramo6 total for GroupHeaderBand3. The #%# expression is kept on the printed
        /// copy because StoreToPrinted is set, and Text120_GetValue_End supplies the final text
        /// once the group's aggregate has been filled.
        /// </summary>
        public void Text120__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.tramo6)}";
            e.StoreToPrinted = true;
        }

        public string Text120_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Reads the accumulated value from Text120_Sum, converts it with StiReport.ChangeType
            // to decimal and casts it, then passes it through CheckExcelValue and the component's
            // TextFormat. Every aggregate _GetValue_End method in this file uses this chain except
            // Text139_GetValue_End, so a number-format change belongs in each component's
            // TextFormat.
            return Text120.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text120_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Same deferred pattern as Text120, still scoped to GroupHeaderBand3, but summing the
        /// vencido column instead of tramo6.
        /// </summary>
        public void Text138__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.vencido)}";
            e.StoreToPrinted = true;
        }

        public string Text138_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Must read Text138_Sum, its own aggregate. Pointing it at another component's _Sum
            // would print that component's total under this column.
            return Text138.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text138_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text121__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // A fixed caption still goes through CheckExcelValue and TextFormat, the same path as
            // the numeric cells.
            e.Value = Text121.TextFormat.Format(CheckExcelValue(sender,"Total Informe"));
        }

        public void Text122__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // SumRunning over DataBand1 adds saldo across every row that band has printed so far
            // instead of restarting at each group. The value therefore depends on where this
            // component sits, and after the band's last row it equals the saldo of all its rows.
            e.Value = "#%#{SumRunning(DataBand1,sp_conAnalisisCtaCte.saldo)}";
            e.StoreToPrinted = true;
        }

        public string Text122_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text122.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text122_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Text123 through Text128 and Text142 repeat the Text122 pattern for tramo1 to tramo6 and
        /// vencido, one component per column. When copying one to add a column, both the field in
        /// the expression and the _Sum reference in the _End method must be renamed.
        /// </summary>
        public void Text123__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand1,sp_conAnalisisCtaCte.tramo1)}";
            e.StoreToPrinted = true;
        }

        public string Text123_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Converts the running tramo1 total the same way as the group totals, so running and
            // group figures share one number format.
            return Text123.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text123_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text124__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand1,sp_conAnalisisCtaCte.tramo2)}";
            e.StoreToPrinted = true;
        }

        public string Text124_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text124.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text124_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text125__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand1,sp_conAnalisisCtaCte.tramo3)}";
            e.StoreToPrinted = true;
        }

        public string Text125_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text125.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text125_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text126__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand1,sp_conAnalisisCtaCte.tramo4)}";
            e.StoreToPrinted = true;
        }

        public string Text126_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text126.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text126_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text127__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand1,sp_conAnalisisCtaCte.tramo5)}";
            e.StoreToPrinted = true;
        }

        public string Text127_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text127.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text127_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// Running total of tramo6 over DataBand1. It pairs with Text120, which sums the same field
        /// over GroupHeaderBand3 only.
        /// </summary>
        public void Text128__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{SumRunning(DataBand1,sp_conAnalisisCtaCte.tramo6)}";
            e.StoreToPrinted = true;
        }

        public string Text128_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text128.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text128_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text142__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Running vencido total over DataBand1, the report-wide counterpart of the
            // GroupHeaderBand3 total in Text138.
            e.Value = "#%#{SumRunning(DataBand1,sp_conAnalisisCtaCte.vencido)}";
            e.StoreToPrinted = true;
        }

        public string Text142_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text142.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text142_Sum.GetValue(), typeof(decimal), true)));
        }

        /// <summary>
        /// When Condicion is anything but 3, the component this handler runs for gets a transparent
        /// brush and no border sides, and is disabled. GroupHeaderBand6_Conditions uses the
        /// opposite test, so for any Condicion value one of the two handlers disables its component
        /// and the other leaves its component alone.
        /// </summary>
        private void Por_Cuenta_Conditions(object sender, System.EventArgs e)
        {
            // The Border is cloned and reassigned before Side is cleared, because setting Side on
            // the existing object would also change any other component holding that same
            // instance.
            if (Condicion != 3)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text39__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Flujo de Vencimientos de Documentos\r\n";
        }

        public void Text40__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Reads sp_Registro_Sel rather than sp_conAnalisisCtaCte, so the header shows the
            // current row of that other source and does not change as analysis rows advance.
            e.Value = ToString(sender,sp_Registro_Sel.nombre_fantasia, true);
        }

        public void Text130__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Prints the report's Today value through TextFormat, so the date layout comes from
            // the component's format setting.
            e.Value = Text130.TextFormat.Format(CheckExcelValue(sender, Today));
        }

        public void Text193__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Por Cuenta Contable";
        }

        public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha Control:";
        }

        public void Text131__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuentas :";
        }

        public void Text132__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Shows the FECINI parameter with Text132's own format. The grouping and sums below
            // never reference FECINI.
            e.Value = Text132.TextFormat.Format(CheckExcelValue(sender, FECINI));
        }

        public void Text133__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Joins the two account bounds with " al ". For example, CTAINI 1101 and CTAFIN 1199
            // give "1101 al 1199", and the combined string is then formatted as one value.
            e.Value = Text133.TextFormat.Format(CheckExcelValue(sender, CTAINI + " al " + CTAFIN));
        }

        public void Text134__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Caption taken from identificadorEmp with a colon appended. Text143 builds the same
            // caption for the group header.
            e.Value = ToString(sender,identificadorEmp, true)+":";
        }

        public void Text135__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The rut bounds are joined raw. Unlike Text144 and Text173, no N0 grouping and no
            // check digit are applied here.
            e.Value = Text135.TextFormat.Format(CheckExcelValue(sender, RUTINI + " al " + RUTFIN));
        }

        public void Text139__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // PageNofM is known only after every page has been rendered. The placeholder is
            // therefore stored on the printed copy, and Text139_GetValue_End turns PageNofM into
            // text at that point without the decimal conversion used by the totals.
            e.Value = "#%#{PageNofM}";
            e.StoreToPrinted = true;
        }

        public string Text139_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return ToString(sender, PageNofM, true);
        }

        /// <summary>
        /// Group key of GroupHeaderBand5. A new group starts when cuenta differs from the previous
        /// row's, and the Sum(GroupHeaderBand5, ...) totals in Text176 to Text182 and Text197
        /// restart with it.
        /// </summary>
        public void GroupHeaderBand5__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = sp_conAnalisisCtaCte.cuenta;
        }
        
        public void Text140__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:";
        }

        public void Text141__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account number and name are joined with two spaces. For example, cuenta 1101 and
            // NombreCuenta "Clientes" print as "1101  Clientes". Text147 and Text175 show the same
            // two fields as separate components.
            e.Value = Text141.TextFormat.Format(CheckExcelValue(sender, (sp_conAnalisisCtaCte.cuenta + "  " + sp_conAnalisisCtaCte.NombreCuenta)));
        }

        public void GroupHeaderBand6__GetValue(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            // Group key of GroupHeaderBand6. A break occurs whenever rut changes, and Text166 to
            // Text172 and Text196 sum only the rows of one rut value.
            e.Value = sp_conAnalisisCtaCte.rut;
        }

        private void GroupHeaderBand6_Conditions(object sender, System.EventArgs e)
        {
            // The inverse of Por_Cuenta_Conditions. The component is hidden only when Condicion
            // equals 3, using the same transparent brush, cloned borderless Border and disabling
            // sequence.
            if (Condicion == 3)
            {
                ((IStiBrush)sender).Brush = new StiSolidBrush(Color.Transparent);
                ((IStiBorder)sender).Border = (StiBorder)((IStiBorder)sender).Border.Clone();
                ((IStiBorder)sender).Border.Side = StiBorderSides.None;
                ((StiComponent)sender).Enabled = false;
            }
        }

        public void Text143__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,identificadorEmp, true)+":";
        }

        public void Text144__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Formats rut with N0, which groups thousands with the current culture's separator,
            // and appends "-" and dv. For example, rut 12345678 and dv "K" give "12,345,678-K"
            // where the separator is a comma and "12.345.678-K" where it is a dot.
            e.Value = Text144.TextFormat.Format(CheckExcelValue(sender, (Format("{0:N0}", (sp_conAnalisisCtaCte.rut)) + "-" + sp_conAnalisisCtaCte.dv)));
        }

        public void Text145__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Name for the current rut group's header. Text174 prints the same field.
            e.Value = ToString(sender,sp_conAnalisisCtaCte.nomcte, true);
        }

        public void Text146__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cuenta Contable";
        }

        public void Text148__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Title of the open-ended bucket. T1+T2+T3+T4+T5 is the upper limit of the last
            // bounded bucket in Text154, so "Sobre" starts where that bucket ends. With all five
            // at 30 it reads "Sobre 150".
            e.Value = "Sobre " + ToString(sender,T1 + T2 + T3 + T4 + T5, true) + "\r\n";
        }

        public void Text149__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Monto";
        }

        public void Text150__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Bucket limits are cumulative, and each later title starts one past the previous end.
            // With T1 to T5 all numeric and equal to 30, the titles read "0 a 30", "31 a 60", "61
            // a 90", "91 a 120" and "121 a 150". Changing one T shifts every later bucket.
            e.Value = "0 a "+ToString(sender,T1, true)+"\r\n";
        }

        public void Text151__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The sums are evaluated before ToString, so T1+1 and T1+T2 appear as single numbers.
            // With T1 and T2 at 30 this prints "31 a 60".
            e.Value = ToString(sender,T1+1, true)+ " a "+ToString(sender,T1+T2, true)+"\r\n";
        }

        public void Text152__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,T1+T2+1, true) + " a " + ToString(sender,T1+T2+T3, true) + "\r\n";
        }

        public void Text153__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,T1+T2+T3+1, true) + " a " + ToString(sender,T1+T2+T3+T4, true) + "\r\n";
        }

        public void Text154__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Upper limit of the last bounded bucket. It must stay equal to the sum Text148 uses,
            // or the "Sobre" column would leave a gap or overlap.
            e.Value = ToString(sender,T1+T2+T3+T4+1, true) + " a " + ToString(sender,T1+T2+T3+T4+T5, true) + "\r\n";
        }

        public void Text194__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Vencido\r\n";
        }

        public void Text155__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Due date of the current row, formatted by Text155's TextFormat.
            e.Value = Text155.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.fechaven));
        }

        public void Text156__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisCtaCte.numero, true);
        }

        public void Text157__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisCtaCte.tipo, true);	
        }

        /// <summary>
        /// The tooltip shows nomdoc while the cell itself shows tipo. This call passes false
        /// instead of true as ToString's last argument.
        /// </summary>
        public void Text157__GetToolTip(object sender, Stimulsoft.Report.Events.StiValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisCtaCte.nomdoc,false);
        }

        public void Text158__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisCtaCte.glosa_linea, true);
        }

        public void Text159__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-row tramo6 value. Text161 to Text165 and Text195 give the row's tramo1 to tramo5
            // and vencido, so a row's bucket cells come straight from the data without any sum.
            e.Value = Text159.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.tramo6));
        }

        public void Text160__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unlike the plain field reads around it, this is a deferred sum of saldo over
            // GroupHeaderBand4, resolved by Text160_GetValue_End.
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.saldo)}";
            e.StoreToPrinted = true;
        }

        public string Text160_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text160.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text160_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text161__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text161.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.tramo1));
        }

        public void Text162__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text162.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.tramo2));
        }

        public void Text163__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text163.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.tramo3));
        }

        public void Text164__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text164.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.tramo4));
        }

        public void Text165__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text165.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.tramo5));
        }

        public void Text195__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = Text195.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.vencido));
        }

        public void Text166__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Starts the per-rut totals. Each GroupHeaderBand6 Sum here is restarted at every rut
            // break, whereas the GroupHeaderBand5 sums further down cover whole accounts.
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisCtaCte.saldo)}";
            e.StoreToPrinted = true;
        }

        public string Text166_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text166.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text166_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text167__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisCtaCte.tramo1)}";
            e.StoreToPrinted = true;
        }

        public string Text167_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text167.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text167_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text168__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisCtaCte.tramo2)}";
            e.StoreToPrinted = true;
        }

        public string Text168_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text168.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text168_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text169__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // tramo3 total for one rut. It is the same column that Text179 totals per account and
            // Text125 totals as a running sum.
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisCtaCte.tramo3)}";
            e.StoreToPrinted = true;
        }

        public string Text169_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text169.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text169_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text170__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisCtaCte.tramo4)}";
            e.StoreToPrinted = true;
        }

        public string Text170_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text170.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text170_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text171__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisCtaCte.tramo5)}";
            e.StoreToPrinted = true;
        }

        public string Text171_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text171.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text171_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text172__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisCtaCte.tramo6)}";
            e.StoreToPrinted = true;
        }

        public string Text172_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text172.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text172_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text173__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Same rut and check-digit formatting as Text144. The two are separate copies, so a
            // change to one does not reach the other.
            e.Value = Text173.TextFormat.Format(CheckExcelValue(sender, (Format("{0:N0}", (sp_conAnalisisCtaCte.rut)) + "-" +  sp_conAnalisisCtaCte.dv)));
        }

        public void Text174__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisCtaCte.nomcte, true);
        }

        public void Text196__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // vencido total per rut, the GroupHeaderBand6 counterpart of Text197.
            e.Value = "#%#{Sum(GroupHeaderBand6,sp_conAnalisisCtaCte.vencido)}";
            e.StoreToPrinted = true;
        }

        public string Text196_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text196.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text196_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text176__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Per-account totals begin here. Each Sum(GroupHeaderBand5, ...) covers every row
            // sharing one cuenta value, across all rut groups inside it.
            e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisCtaCte.saldo)}";
            e.StoreToPrinted = true;
        }

        public string Text176_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text176.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text176_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text177__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisCtaCte.tramo1)}";
            e.StoreToPrinted = true;
        }

        public string Text177_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text177.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text177_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text178__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisCtaCte.tramo2)}";
            e.StoreToPrinted = true;
        }

        public string Text178_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text178.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text178_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text179__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisCtaCte.tramo3)}";
            e.StoreToPrinted = true;
        }

        public string Text179_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text179.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text179_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text180__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisCtaCte.tramo4)}";
            e.StoreToPrinted = true;
        }

        public string Text180_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text180.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text180_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text181__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisCtaCte.tramo5)}";
            e.StoreToPrinted = true;
        }

        public string Text181_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text181.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text181_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text182__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // tramo6 total per account, the column titled "Sobre" plus the sum of T1 to T5 when
            // the titles line up with tramo1 to tramo6 in order.
            e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisCtaCte.tramo6)}";
            e.StoreToPrinted = true;
        }

        public string Text182_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text182.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text182_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text147__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Account number alone, read from the current row. Text175 adds the name in a separate
            // component.
            e.Value = Text147.TextFormat.Format(CheckExcelValue(sender, sp_conAnalisisCtaCte.cuenta));
        }

        public void Text175__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        public void Text197__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // vencido total per account. Its _End method reads Text197_Sum like the other totals.
            e.Value = "#%#{Sum(GroupHeaderBand5,sp_conAnalisisCtaCte.vencido)}";
            e.StoreToPrinted = true;
        }

        public string Text197_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text197.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text197_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text183__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Second "Total Informe" caption, beside the DataBand2 running totals in Text184 and
            // Text185 rather than the DataBand1 ones.
            e.Value = Text183.TextFormat.Format(CheckExcelValue(sender, "Total Informe"));
        }

        public void Text184__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Running saldo over DataBand2, the counterpart of Text122 for the second data band.
            // It accumulates independently of DataBand1, so each band's running totals cover only
            // that band's rows.
            e.Value = "#%#{SumRunning(DataBand2,sp_conAnalisisCtaCte.saldo)}";
            e.StoreToPrinted = true;
        }

        public string Text184_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text184.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text184_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text185__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Running tramo1 total over DataBand2, resolved by Text185_GetValue_End.
            e.Value = "#%#{SumRunning(DataBand2,sp_conAnalisisCtaCte.tramo1)}";
            e.StoreToPrinted = true;
        }

        public string Text185_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Reads Text185_Sum and applies the same ChangeType, decimal cast, CheckExcelValue and
            // TextFormat chain as every other numeric total.
            return Text185.TextFormat.Format(CheckExcelValue(sender, (decimal)StiReport.ChangeType(Text185_Sum.GetValue(), typeof(decimal), true)));
        }
        #endregion
    }
}
