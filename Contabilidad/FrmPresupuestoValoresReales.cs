/*
 * Recomputes the real monthly balances for each budget group and writes them into preValores, in a
 * small fixed-size dialog with a progress bar and a cancel button. Load reads the period and
 * clears the cancel flag kept in ButtonX1.Tag. Shown then runs Actualizar on the UI thread.
 * Actualizar reads the aggregated balances, then inserts or updates one row per result in a single
 * ReadCommitted transaction, choosing the month column from each row's mes. Cancelar sets the
 * flag, which the loop checks between rows so it can roll back and close.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Threading;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>
    /// Designer-style form. Only ProgressBarX1 and ButtonX1 are added to Controls, and MinimumSize
    /// equals MaximumSize, so the dialog stays at 454 by 105.
    /// </summary>
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class FrmPresupuestoValoresReales : DevComponents.DotNetBar.Office2007Form
    {
        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block makes base.Dispose run even if disposing the component container
            // throws.
            try
            {
                // components is never assigned in InitializeComponent, so the null check is what
                // keeps this from throwing.
                if (disposing && components != null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Builds sixteen grid columns and the two visible controls inside SuspendLayout and
        /// ResumeLayout(false), so layout is not recalculated for each property set.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var dataGridViewCellStyle1 = new DataGridViewCellStyle();
            var dataGridViewCellStyle2 = new DataGridViewCellStyle();
            var dataGridViewCellStyle3 = new DataGridViewCellStyle();
            var dataGridViewCellStyle4 = new DataGridViewCellStyle();
            var dataGridViewCellStyle5 = new DataGridViewCellStyle();
            var dataGridViewCellStyle6 = new DataGridViewCellStyle();
            var dataGridViewCellStyle7 = new DataGridViewCellStyle();
            var dataGridViewCellStyle8 = new DataGridViewCellStyle();
            var dataGridViewCellStyle9 = new DataGridViewCellStyle();
            var dataGridViewCellStyle10 = new DataGridViewCellStyle();
            var dataGridViewCellStyle11 = new DataGridViewCellStyle();
            var dataGridViewCellStyle12 = new DataGridViewCellStyle();
            DataGridViewTextBoxColumn1 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn2 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn3 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn4 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn5 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn6 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn7 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn8 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn9 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn10 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn11 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn12 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn13 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn14 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn15 = new DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn16 = new DataGridViewTextBoxColumn();
            ProgressBarX1 = new DevComponents.DotNetBar.Controls.ProgressBarX();
            ButtonX1 = new DevComponents.DotNetBar.ButtonX();
            SuspendLayout();
            // 
            // DataGridViewTextBoxColumn1
            // 
            DataGridViewTextBoxColumn1.Frozen = true;
            DataGridViewTextBoxColumn1.HeaderText = "#";
            DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1";
            DataGridViewTextBoxColumn1.ReadOnly = true;
            DataGridViewTextBoxColumn1.Resizable = DataGridViewTriState.True;
            DataGridViewTextBoxColumn1.Visible = false;
            DataGridViewTextBoxColumn1.Width = 20;
            // 
            // DataGridViewTextBoxColumn2
            // 
            DataGridViewTextBoxColumn2.Frozen = true;
            DataGridViewTextBoxColumn2.HeaderText = "Cuenta";
            DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2";
            // 
            // DataGridViewTextBoxColumn3
            // 
            DataGridViewTextBoxColumn3.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            dataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.TopRight;
            dataGridViewCellStyle1.Format = "N0";
            dataGridViewCellStyle1.NullValue = "0";
            DataGridViewTextBoxColumn3.DefaultCellStyle = dataGridViewCellStyle1;
            DataGridViewTextBoxColumn3.HeaderText = "Descripción";
            DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3";
            DataGridViewTextBoxColumn3.ReadOnly = true;
            DataGridViewTextBoxColumn3.Resizable = DataGridViewTriState.True;
            DataGridViewTextBoxColumn3.Visible = false;
            // 
            // DataGridViewTextBoxColumn4
            // 
            dataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle2.NullValue = "0";
            DataGridViewTextBoxColumn4.DefaultCellStyle = dataGridViewCellStyle2;
            DataGridViewTextBoxColumn4.HeaderText = "Febrero";
            DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4";
            // 
            // DataGridViewTextBoxColumn5
            // 
            dataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.TopRight;
            dataGridViewCellStyle3.Format = "N0";
            dataGridViewCellStyle3.NullValue = "0";
            DataGridViewTextBoxColumn5.DefaultCellStyle = dataGridViewCellStyle3;
            DataGridViewTextBoxColumn5.HeaderText = "Marzo";
            DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5";
            DataGridViewTextBoxColumn5.Resizable = DataGridViewTriState.True;
            // 
            // DataGridViewTextBoxColumn6
            // 
            dataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle4.NullValue = "0";
            DataGridViewTextBoxColumn6.DefaultCellStyle = dataGridViewCellStyle4;
            DataGridViewTextBoxColumn6.HeaderText = "Abril";
            DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6";
            // 
            // DataGridViewTextBoxColumn7
            // 
            dataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle5.NullValue = "0";
            DataGridViewTextBoxColumn7.DefaultCellStyle = dataGridViewCellStyle5;
            DataGridViewTextBoxColumn7.HeaderText = "Mayo";
            DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7";
            // 
            // DataGridViewTextBoxColumn8
            // 
            dataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle6.NullValue = "0";
            DataGridViewTextBoxColumn8.DefaultCellStyle = dataGridViewCellStyle6;
            DataGridViewTextBoxColumn8.HeaderText = "Junio";
            DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8";
            // 
            // DataGridViewTextBoxColumn9
            // 
            dataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle7.NullValue = "0";
            DataGridViewTextBoxColumn9.DefaultCellStyle = dataGridViewCellStyle7;
            DataGridViewTextBoxColumn9.HeaderText = "Julio";
            DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9";
            // 
            // DataGridViewTextBoxColumn10
            // 
            dataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle8.NullValue = "0";
            DataGridViewTextBoxColumn10.DefaultCellStyle = dataGridViewCellStyle8;
            DataGridViewTextBoxColumn10.HeaderText = "Agosto";
            DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10";
            // 
            // DataGridViewTextBoxColumn11
            // 
            dataGridViewCellStyle9.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle9.NullValue = "0";
            DataGridViewTextBoxColumn11.DefaultCellStyle = dataGridViewCellStyle9;
            DataGridViewTextBoxColumn11.HeaderText = "Septiembre";
            DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11";
            // 
            // DataGridViewTextBoxColumn12
            // 
            dataGridViewCellStyle10.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle10.NullValue = "0";
            DataGridViewTextBoxColumn12.DefaultCellStyle = dataGridViewCellStyle10;
            DataGridViewTextBoxColumn12.HeaderText = "Octubre";
            DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12";
            // 
            // DataGridViewTextBoxColumn13
            // 
            dataGridViewCellStyle11.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle11.NullValue = "0";
            DataGridViewTextBoxColumn13.DefaultCellStyle = dataGridViewCellStyle11;
            DataGridViewTextBoxColumn13.HeaderText = "Noviembre";
            DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13";
            // 
            // DataGridViewTextBoxColumn14
            // 
            dataGridViewCellStyle12.Alignment = DataGridViewContentAlignment.MiddleRight;
            dataGridViewCellStyle12.NullValue = "0";
            DataGridViewTextBoxColumn14.DefaultCellStyle = dataGridViewCellStyle12;
            DataGridViewTextBoxColumn14.HeaderText = "Diciembre";
            DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14";
            // 
            // DataGridViewTextBoxColumn15
            // 
            DataGridViewTextBoxColumn15.HeaderText = "Noviembre";
            DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15";
            DataGridViewTextBoxColumn15.Visible = false;
            // 
            // DataGridViewTextBoxColumn16
            // 
            DataGridViewTextBoxColumn16.HeaderText = "Diciembre";
            DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16";
            DataGridViewTextBoxColumn16.Visible = false;
            // 
            // ProgressBarX1
            // 
            ProgressBarX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            ProgressBarX1.Location = new Point(17, 13);
            ProgressBarX1.Name = "ProgressBarX1";
            ProgressBarX1.Size = new Size(427, 23);
            ProgressBarX1.TabIndex = 76;
            ProgressBarX1.Text = "ProgressBarX1";
            // 
            // ButtonX1
            // 
            ButtonX1.AccessibleRole = AccessibleRole.PushButton;
            ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            ButtonX1.Location = new Point(182, 42);
            ButtonX1.Name = "ButtonX1";
            ButtonX1.Size = new Size(75, 23);
            ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            ButtonX1.TabIndex = 77;
            ButtonX1.Text = "Cancelar";
            // 
            // FrmPresupuestoValoresReales
            // 
            ClientSize = new Size(448, 77);
            Controls.Add(ButtonX1);
            Controls.Add(ProgressBarX1);
            EnableGlass = false;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MaximumSize = new Size(454, 105);
            MinimumSize = new Size(454, 105);
            Name = "FrmPresupuestoValoresReales";
            Text = "Actualizacion Valores Reales";
            ResumeLayout(false);

        }

        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn1 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn2 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn3 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn4 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn5 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn6 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn7 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn8 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn9 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn10 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn11 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn12 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn13 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn14 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn15 { get; set; }
        internal virtual DataGridViewTextBoxColumn DataGridViewTextBoxColumn16 { get; set; }
        /// <summary>
        /// Actualizar drives this bar. It uses Marquee while rows are written and switches to
        /// Standard to show the completion text.
        /// </summary>
        internal virtual DevComponents.DotNetBar.Controls.ProgressBarX ProgressBarX1 { get; set; }

        /// <summary>
        /// Backing field for ButtonX1. Assigning it directly would skip the Click wiring done in
        /// the property setter.
        /// </summary>
        private DevComponents.DotNetBar.ButtonX _ButtonX1;

        /// <summary>
        /// Setting this property moves the ButtonX1_Click handler from the old button to the new
        /// one. The assignment in InitializeComponent is what connects the cancel handler.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonX ButtonX1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ButtonX1;
            }

            // Synchronized locks on the form instance, so two concurrent sets cannot interleave
            // the detach and attach steps.
            [System.Diagnostics.DebuggerNonUserCode()]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A new delegate is created here, but -= still removes the earlier one, because
                // delegates compare equal when they have the same target and method.
                EventHandler value1 = ButtonX1_Click;
                var withEventsField = _ButtonX1;
                if (withEventsField != null)
                {
                    withEventsField.Click -= value1;
                }

                _ButtonX1 = value;
                withEventsField = _ButtonX1;
                if (withEventsField != null)
                {
                    withEventsField.Click += value1;
                }
            }
        }

        /// <summary>
        /// Load and Shown are subscribed here. They only fire once the form is displayed, after
        /// InitializeComponent has created the button and progress bar.
        /// </summary>
        public FrmPresupuestoValoresReales()
        {
            Load += FrmPresupuestoValoresReales_Load;
            Shown += FrmPresupuestoValoresReales_Shown;
            nuevo = true;
            InitializeComponent();
        }

        private void FrmPresupuestoValoresReales_Load(object sender, System.EventArgs e)
        {
            // The fiscal year is the company's, from its parameters. Load runs before Shown, so
            // Actualizar always sees this value.
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            periodo = parametros.Periodo;
            // Resets the cancel flag. Actualizar treats only a Tag equal to 1 as a cancel request.
            ButtonX1.Tag = 0;
        }

        /// <summary>
        /// Reads the period's aggregated balances, then inserts or updates them row by row in one
        /// transaction. It ends by closing the form on every path: success, cancel or error.
        /// </summary>
        private void Actualizar()
        {
            SqlTransaction tran = null;
            string consulta = null;
            SqlConnection sqlconexion = null;
            var table = new DataTable("Tabla");
            try
            {
                sqlconexion = new SqlConnection(MdlVariables.StrCon);
                sqlconexion.Open();
                // The adapter is created while consulta is still null. Its SelectCommand text is
                // replaced before Fill, so that order must be kept.
                var adapter = new SqlDataAdapter(consulta, sqlconexion);
                // saldo is the debit total minus the credit total for each period, month, item,
                // business unit and group code. For example, debe 500 and haber 200 give 300. The
                // join matches accounts within the same period.
                consulta = " SELECT     SUM(conComprobantes.debe) - SUM(conComprobantes.haber) AS saldo, conComprobantes.periodo, conComprobantes.mes, conComprobantes.item, ";
                consulta += "  conComprobantes.uni_negocio, preGrupos.codigo";
                consulta += " FROM         preGrupos INNER JOIN";
                consulta += "             conComprobantes ON preGrupos.cuenta = conComprobantes.cuenta AND preGrupos.periodo = conComprobantes.periodo";
                consulta += " GROUP BY conComprobantes.periodo, conComprobantes.mes, conComprobantes.item, conComprobantes.uni_negocio, preGrupos.codigo";
                // The period is appended as integer text, so only the company's current fiscal
                // year is aggregated.
                consulta += " HAVING      conComprobantes.periodo = " + Conversions.ToString(periodo);

                adapter.SelectCommand.CommandText = consulta;
                // The read happens before the transaction begins, so it is not part of it.
                adapter.Fill(table);
                var cmd = sqlconexion.CreateCommand();
                // Every insert or update goes through this one command and transaction, so a
                // cancel or an error undoes all rows written so far.
                tran = sqlconexion.BeginTransaction(IsolationLevel.ReadCommitted);
                cmd.Connection = sqlconexion;
                cmd.Transaction = tran;
                string mesdeffectivo = "";

                // With zero rows the loop is skipped, an empty transaction is committed and the
                // success message is still shown.
                ProgressBarX1.Maximum = table.Rows.Count;
                ProgressBarX1.ProgressType = DevComponents.DotNetBar.eProgressItemType.Marquee;
                ProgressBarX1.Text = "";
                ProgressBarX1.TextVisible = true;
                // Value is set before the counter is incremented, so it runs 1 to N and never
                // exceeds Maximum.
                int contadorregistro = 1;
                bool salida = false;
                foreach (DataRow row in table.Rows)
                {
                    // The loose comparison matches the integer 1 stored by ButtonX1_Click. The
                    // click can only be processed during the DoEvents call in an earlier
                    // iteration.
                    if (Operators.ConditionalCompareObjectEqual(ButtonX1.Tag, 1, false))
                    {
                        salida = true;
                        break;
                    }

                    ProgressBarX1.Value = contadorregistro;
                    contadorregistro = checked(contadorregistro + 1);
                    ProgressBarX1.Text = Conversions.ToString(contadorregistro) + " de " + Conversions.ToString(table.Rows.Count);
                    // Actualizar runs on the UI thread, so DoEvents is what lets the cancel click
                    // and repaints happen. The sleep adds at least 100 ms per row, so 600 rows
                    // take a minute or more.
                    Thread.Sleep(100);
                    Application.DoEvents();
                    // Updates the row if the period, group, item and business unit key exists,
                    // otherwise inserts it. mesreal is a placeholder that is replaced below.
                    consulta = "  IF EXISTS(SELECT 1 FROM  preValores WHERE periodo=@periodo AND grupo=@grupo AND item=@item  AND unineg=@unineg)";
                    consulta += "  BEGIN";
                    consulta += "      UPDATE preValores SET mesreal =@saldo WHERE periodo=@periodo AND grupo=@grupo AND item=@item  AND unineg=@unineg";
                    consulta += "  END";
                    consulta += "  ELSE";
                    consulta += "  BEGIN INSERT INTO preValores (periodo, grupo, item, unineg, mesreal) ";
                    consulta += "  VALUES ( @periodo, @grupo, @item, @unineg, @saldo) ";
                    consulta += "  END";

                    // The same command is reused for every row, so the previous row's parameters
                    // must be cleared first.
                    cmd.Parameters.Clear();
                    cmd.Parameters.AddWithValue("@periodo", periodo);
                    cmd.Parameters.AddWithValue("@grupo", row["codigo"]);
                    cmd.Parameters.AddWithValue("@item", row["item"]);
                    cmd.Parameters.AddWithValue("@unineg", row["uni_negocio"]);
                    cmd.Parameters.AddWithValue("saldo", row["saldo"]);
                    var Debe = Conversions.ToDecimal(row["saldo"]);
                    var mes = row["mes"];
                    // Maps mes to a month column, for example 3 becomes marreal. If mes is outside
                    // 1 to 12, mesdeffectivo keeps the previous row's column, or stays empty on
                    // the first row.
                    bool coincide = Operators.ConditionalCompareObjectEqual(mes, 1, false);
                    if (coincide)
                        mesdeffectivo = "enereal";
                    else
                    {
                        coincide = Operators.ConditionalCompareObjectEqual(mes, 2, false);
                        if (coincide)
                            mesdeffectivo = "febreal";
                        else
                        {
                            coincide = Operators.ConditionalCompareObjectEqual(mes, 3, false);
                            if (coincide)
                                mesdeffectivo = "marreal";
                            else
                            {
                                coincide = Operators.ConditionalCompareObjectEqual(mes, 4, false);
                                if (coincide)
                                    mesdeffectivo = "abrreal";
                                else
                                {
                                    coincide = Operators.ConditionalCompareObjectEqual(mes, 5, false);
                                    if (coincide)
                                        mesdeffectivo = "mayreal";
                                    else
                                    {
                                        coincide = Operators.ConditionalCompareObjectEqual(mes, 6, false);
                                        if (coincide)
                                            mesdeffectivo = "junreal";
                                        else
                                        {
                                            coincide = Operators.ConditionalCompareObjectEqual(mes, 7, false);
                                            if (coincide)
                                                mesdeffectivo = "julreal";
                                            else
                                            {
                                                coincide = Operators.ConditionalCompareObjectEqual(mes, 8, false);
                                                if (coincide)
                                                    mesdeffectivo = "agoreal";
                                                else
                                                {
                                                    coincide = Operators.ConditionalCompareObjectEqual(mes, 9, false);
                                                    if (coincide)
                                                        mesdeffectivo = "sepreal";
                                                    else
                                                    {
                                                        coincide = Operators.ConditionalCompareObjectEqual(mes, 10, false);
                                                        if (coincide)
                                                            mesdeffectivo = "octreal";
                                                        else
                                                        {
                                                            coincide = Operators.ConditionalCompareObjectEqual(mes, 11, false);
                                                            if (coincide)
                                                                mesdeffectivo = "novreal";
                                                            else
                                                            {
                                                                coincide = Operators.ConditionalCompareObjectEqual(mes, 12, false);
                                                                if (coincide)
                                                                    mesdeffectivo = "dicreal";
                                                            }
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }

                    // Replace changes both occurrences, the SET target and the INSERT column list.
                    // consulta is rebuilt on every row, so the placeholder is always present.
                    consulta = consulta.Replace("mesreal", mesdeffectivo);
                    cmd.CommandText = consulta;
                    cmd.Transaction = tran;
                    cmd.ExecuteNonQuery();
                }

                // On cancel, the rollback discards every row written so far. A rollback failure is
                // only written to the console, and the form still closes.
                if (salida)
                {
                    try
                    {
                        tran.Rollback();
                    }
                    catch (Exception ex4)
                    {
                        ProjectData.SetProjectError(ex4);
                        var ex3 = ex4;
                        Console.WriteLine("Rollback Exception Type: {0}", ex3.GetType());
                        Console.WriteLine("  Message: {0}", ex3.Message);
                        ProjectData.ClearProjectError();
                    }

                    Close();
                    return;
                }
                else
                {
                    // The commit is reached only when every row was processed without a cancel.
                    tran.Commit();
                }

                ProgressBarX1.ProgressType = DevComponents.DotNetBar.eProgressItemType.Standard;
                ProgressBarX1.Text = "Proceso Completado " + Conversions.ToString(table.Rows.Count);
                MdlVariables.Info_Msgbox("Datos Actualizados Correctamente", "Información");
                Close();
            }
            catch (Exception ex6)
            {
                ProjectData.SetProjectError(ex6);
                var ex5 = ex6;
                Console.WriteLine("Commit Exception Type: {0}", ex5.GetType());
                Console.WriteLine("  Message: {0}", ex5.Message);
                try
                {
                    tran.Rollback();
                }
                catch (Exception ex8)
                {
                    ProjectData.SetProjectError(ex8);
                    var ex7 = ex8;
                    Console.WriteLine("Rollback Exception Type: {0}", ex7.GetType());
                    Console.WriteLine("  Message: {0}", ex7.Message);
                    ProjectData.ClearProjectError();
                }

                ProjectData.ClearProjectError();
                // Shows the error text to the user, then closes the form.
                MessageBox.Show(ex5.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                Close();
            }
            finally
            {
                // Runs on every path, including after Close, so the connection is always released.
                if (sqlconexion != null)
                    sqlconexion.Dispose();
            }
        }

        /// <summary>
        /// Shown fires after Load, so periodo is already set when the update starts.
        /// </summary>
        private void FrmPresupuestoValoresReales_Shown(object sender, EventArgs e)
        {
            Actualizar();
        }

        private ClsPresupuesto unPresupuesto;
        private ClsPlandeCuentas plancuenta;
        private bool nuevo;
        private int periodo;
        private int item;
        private int unineg;

        /// <summary>
        /// Only records the request. Actualizar acts on it at the start of the next row, after the
        /// current row's write finishes.
        /// </summary>
        private void ButtonX1_Click(object sender, EventArgs e)
        {
            ButtonX1.Tag = 1;
        }
    }
}
