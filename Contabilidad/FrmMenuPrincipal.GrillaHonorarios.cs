/*
 * Configures and drives the fees ("honorarios") listing grid on the main menu form, and handles a
 * set of other menu buttons, combos and key shortcuts of the same form. FormatGridHonorarios shows
 * a fixed set of columns and then sets the grid's Tag. Each filter event handler checks that Tag
 * before calling Filtrar_Honorarios, so filtering only starts once the grid has been formatted.
 * Double-clicking a row either brings forward a matching open FrmHonorarios or opens a new one,
 * passing the row's keys through the form's Tag. The shared MdlVariables fields (abrirdoc,
 * codigocte, retornoInteger) carry state between this form and the dialogs it opens, and each
 * handler resets them before use.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.SuperGrid;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Contabilidad.My;

using PeldarexUtiles;
using PeldarexAyudantes;
using System.Runtime.CompilerServices;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : Office2007RibbonForm
    {
        #region Imperiales

        /// <summary>
        /// Funcion para formatear grilla honorarios
        /// </summary>
        private void FormatGridHonorarios()
        {
            // Any non-null Tag works as the "grid is ready" flag that every honorarios filter
            // handler below tests, so it is set first. Without it, combo and checkbox events fired
            // while the form loads would call Filtrar_Honorarios on an unformatted grid.
            DgvListadoHonorarios.Tag = 1;
            {
                var withBlock = DgvListadoHonorarios;

                //Hay que Fijar propiedades que no sea posible cambiar en las columnas
                withBlock.ColumnHeadersVisible = true;
                withBlock.AllowUserToOrderColumns = true;
                withBlock.AllowUserToResizeRows = false;
                withBlock.AllowUserToResizeColumns = true;
                withBlock.ScrollBars = ScrollBars.Both;
                withBlock.BorderStyle = BorderStyle.FixedSingle;
                // Header height follows the header text, so two-word titles such as "Fecha Vcto."
                // can wrap instead of being cut off.
                withBlock.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
                withBlock.DisplayedRowCount(true);
                withBlock.Font = new Font("Tahoma", 8);
                withBlock.MultiSelect = false;
                withBlock.RowHeadersVisible = false;
                withBlock.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
                withBlock.BackgroundColor = Color.White;
                withBlock.AllowUserToAddRows = false;

                // Apaga todas las columnas
                foreach (DataGridViewColumn dgvc in withBlock.Columns)
                    dgvc.Visible = false;

                {
                    var withBlock1 = withBlock.Columns["periodo"];
                    withBlock1.Width = 40;
                    withBlock1.HeaderText = "Año";
                    withBlock1.ReadOnly = true;
                    withBlock1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                    withBlock1.Visible = true;
                    // The DisplayIndex values run 1 to 18 in the same order as the blocks, and
                    // that sets the left-to-right order on screen, whatever the column order in
                    // the data source.
                    withBlock1.DisplayIndex = 1;
                }


                {
                    var withBlock2 = withBlock.Columns["nommes"];
                    withBlock2.Width = 70;
                    withBlock2.HeaderText = "Mes";
                    withBlock2.ReadOnly = true;
                    withBlock2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                    withBlock2.Visible = true;
                    withBlock2.DisplayIndex = 2;
                }


                {
                    var withBlock3 = withBlock.Columns["fecha_ing"];
                    withBlock3.Width = 65;
                    withBlock3.HeaderText = "Fecha Ing.";
                    withBlock3.ReadOnly = true;
                    withBlock3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                    withBlock3.Visible = true;
                    // The slashes are quoted so they print as literal "/" instead of the current
                    // culture's date separator, e.g. 05/03/2024.
                    withBlock3.DefaultCellStyle.Format = "dd'/'MM'/'yyyy";
                    withBlock3.DisplayIndex = 3;
                }


                {
                    var withBlock4 = withBlock.Columns["origendesc"];
                    withBlock4.Width = 50;
                    withBlock4.HeaderText = "Origen";
                    withBlock4.ReadOnly = true;
                    withBlock4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                    withBlock4.Visible = true;
                    withBlock4.DisplayIndex = 4;
                }


                {
                    var withBlock5 = withBlock.Columns["tipodesc"];
                    withBlock5.Width = 55;
                    withBlock5.HeaderText = "Tipo Boleta";
                    withBlock5.ReadOnly = true;
                    withBlock5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                    withBlock5.Visible = true;
                    withBlock5.DisplayIndex = 5;
                }


                {
                    var withBlock6 = withBlock.Columns["Numero"];
                    withBlock6.MinimumWidth = 60;
                    withBlock6.HeaderText = "NºBoleta";
                    withBlock6.ReadOnly = true;
                    withBlock6.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                    // AllCells widens the column to its longest value. MinimumWidth only sets a
                    // floor, for example when every number is short.
                    withBlock6.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                    withBlock6.Visible = true;
                    withBlock6.DisplayIndex = 6;
                }


                {
                    var withBlock7 = withBlock.Columns["unineg"];
                    withBlock7.MinimumWidth = 120;
                    withBlock7.HeaderText = "U.Negocio";
                    withBlock7.ReadOnly = true;
                    withBlock7.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                    withBlock7.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                    withBlock7.Visible = true;
                    withBlock7.DisplayIndex = 7;
                }

                // For Panama the identifier column keeps the same settings, but its header text is
                // read from the ClsPanama record instead of the fixed "Rut".
                if (MdlVariables.panama)
                {
                    // The record is loaded from the database each time the grid is formatted, so a
                    // change to the identifier label shows up on the next format.
                    ClsPanama objPan = new ClsPanama(MdlVariables.StrCon);
                    objPan.Leer();

                    var withBlock8 = withBlock.Columns["rut"];
                    withBlock8.Width = 80;
                    withBlock8.HeaderText = objPan.IdentificadorUnicoEmp;
                    withBlock8.ReadOnly = true;
                    withBlock8.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                    withBlock8.Visible = true;
                    // Integer with group separators and no decimals. 12345678 prints as
                    // 12,345,678, or 12.345.678 under a culture whose group separator is a dot.
                    withBlock8.DefaultCellStyle.Format = "###,###,###,##0";
                    withBlock8.DisplayIndex = 8;
                }

                else
                {
                    {
                        var withBlock9 = withBlock.Columns["rut"];
                        withBlock9.Width = 80;
                        withBlock9.HeaderText = "Rut";
                        withBlock9.ReadOnly = true;
                        withBlock9.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                        withBlock9.Visible = true;
                        withBlock9.DefaultCellStyle.Format = "###,###,###,##0";
                        withBlock9.DisplayIndex = 8;
                    }
                }


                {
                    var withBlock10 = withBlock.Columns["nomcte"];
                    withBlock10.MinimumWidth = 120;
                    withBlock10.HeaderText = "Nombre";
                    withBlock10.ReadOnly = true;
                    withBlock10.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                    // nomcte and glosa are the two Fill columns, so they share whatever width the
                    // fixed and AllCells columns leave free.
                    withBlock10.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                    withBlock10.Visible = true;
                    withBlock10.DisplayIndex = 9;
                }


                {
                    var withBlock11 = withBlock.Columns["fecha_vto"];
                    withBlock11.Width = 65;
                    withBlock11.HeaderText = "Fecha Vcto.";
                    withBlock11.ReadOnly = true;
                    withBlock11.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                    withBlock11.Visible = true;
                    withBlock11.DefaultCellStyle.Format = "dd'/'MM'/'yyyy";
                    withBlock11.DisplayIndex = 10;
                }


                {
                    var withBlock12 = withBlock.Columns["tc"];
                    withBlock12.Width = 60;
                    withBlock12.HeaderText = "Tipo Comp.";
                    withBlock12.ReadOnly = true;
                    withBlock12.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                    withBlock12.Visible = true;
                    withBlock12.DisplayIndex = 11;
                }


                {
                    var withBlock13 = withBlock.Columns["num_compro"];
                    withBlock13.MinimumWidth = 60;
                    withBlock13.HeaderText = "NºComp.";
                    withBlock13.ReadOnly = true;
                    withBlock13.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                    withBlock13.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                    withBlock13.Visible = true;
                    withBlock13.DisplayIndex = 12;
                }


                {
                    var withBlock14 = withBlock.Columns["fec_compro"];
                    withBlock14.Width = 100;
                    withBlock14.HeaderText = "Fecha Comp.";
                    withBlock14.ReadOnly = true;
                    withBlock14.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                    withBlock14.Visible = true;
                    withBlock14.DisplayIndex = 13;
                }


                {
                    var withBlock15 = withBlock.Columns["glosa"];
                    withBlock15.MinimumWidth = 150;
                    withBlock15.HeaderText = "Glosa";
                    withBlock15.ReadOnly = true;
                    withBlock15.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                    withBlock15.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                    withBlock15.Visible = true;
                    withBlock15.DisplayIndex = 14;
                }


                {
                    var withBlock16 = withBlock.Columns["monto_bruto"];
                    withBlock16.Width = 70;
                    withBlock16.HeaderText = "Bruto";
                    withBlock16.ReadOnly = true;
                    withBlock16.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                    withBlock16.Visible = true;
                    // Amounts are rounded to whole units for display only. The cell values
                    // themselves are unchanged.
                    withBlock16.DefaultCellStyle.Format = "###,###,###,##0";
                    withBlock16.DisplayIndex = 15;
                    withBlock16.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                }


                {
                    var withBlock17 = withBlock.Columns["monto_retencion"];
                    withBlock17.Width = 70;
                    withBlock17.HeaderText = "Retención";
                    withBlock17.ReadOnly = true;
                    withBlock17.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                    withBlock17.Visible = true;
                    withBlock17.DefaultCellStyle.Format = "###,###,###,##0";
                    withBlock17.DisplayIndex = 16;
                    withBlock17.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                }


                {
                    var withBlock18 = withBlock.Columns["monto_total"];
                    withBlock18.Width = 70;
                    withBlock18.HeaderText = "Liquido";
                    withBlock18.ReadOnly = true;
                    withBlock18.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                    withBlock18.Visible = true;
                    withBlock18.DefaultCellStyle.Format = "###,###,###,##0";
                    withBlock18.DisplayIndex = 17;
                    withBlock18.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                }


                {
                    // "origen" stays hidden but must exist, because the double-click handler reads
                    // it as the first key passed to FrmHonorarios.
                    var withBlock19 = withBlock.Columns["origen"];
                    withBlock19.ReadOnly = true;
                    withBlock19.Visible = false;
                    withBlock19.DisplayIndex = 18;
                }
            }
        }


        /// <summary>
        /// Hides the honorarios tab. Its grid and filters keep their state.
        /// </summary>
        private void ButtonX8_Click(object sender, EventArgs e)
        {
            SuperTabItemHonorarios.Visible = false;
        }

        /// <summary>
        /// Evento doble click que abre la honorario señalado en la grilla
        /// </summary>
        private void DgvListadoHonorarios_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                // RowIndex or ColumnIndex is -1 when the header row or header column is
                // double-clicked, so those clicks are ignored.
                if (e.RowIndex >= 0 & e.ColumnIndex >= 0)
                {
                    // Only slots 0 to 3 are filled (origen, tipo, rut, numero). FrmHonorarios
                    // receives the whole array through its Tag.
                    string[] strVenta = new string[11];

                    DataGridViewRow dgvr = DgvListadoHonorarios.Rows[e.RowIndex];
                    if (Information.IsNothing(dgvr) == false)
                    {
                        strVenta[0] = Conversions.ToString(dgvr.Cells["origen"].Value);
                        strVenta[1] = Conversions.ToString(dgvr.Cells["tipo"].Value);
                        strVenta[2] = Conversions.ToString(dgvr.Cells["rut"].Value);
                        strVenta[3] = Conversions.ToString(dgvr.Cells["numero"].Value);

                        //cancela el evento DoubleClick en la grilla honorarios del menu principal
                        MdlVariables.abrirdoc = true;
                        
                        FrmHonorarios f = new FrmHonorarios();

                        int i = 0;
                        int loopTo = Application.OpenForms.Count - 1;
                        // Scans the open forms for an FrmHonorarios already showing this document.
                        // It matches on three fields: the income-type combo (SelectedIndex + 1
                        // against "tipo"), the RUT text and the document number text. With tipo 2,
                        // the form's combo must be at index 1.
                        for (i = 0; i <= loopTo; i++)
                        {
                            if (Operators.CompareString(Application.OpenForms[i].Name, "FrmHonorarios", false) == 0)
                            {
                                f = (FrmHonorarios)Application.OpenForms[i];
                                // The VB comparison helpers compare mixed types by value, so for
                                // example a text box "123" can match a numeric cell value of 123.
                                if (Operators.ConditionalCompareObjectEqual(checked(f.Cmb_TipoIngreso.SelectedIndex + 1), dgvr.Cells["tipo"].Value, false))
                                {
                                    if (Operators.ConditionalCompareObjectEqual(f.txtRutcte.Text, dgvr.Cells["rut"].Value, false))
                                    {
                                        if (Operators.ConditionalCompareObjectEqual(f.txtNuminv.Text, dgvr.Cells["numero"].Value, false))
                                        {
                                            f.Activate();
                                            // A matching form is only brought to the front. No
                                            // second copy is opened for the same document.
                                            return;
                                        }
                                    }
                                }
                            }
                        }

                        // No open form matched, so a fresh form gets the row keys in its Tag
                        // before Show. Tag must be set before Show so it is already there when the
                        // new form loads.
                        f = new FrmHonorarios();
                        f.Tag = strVenta;
                        f.Show();
                    }
                }
            }

            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // Any failure while reading the row or opening the form is reported in an alert
                // box and not re-thrown.
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
                ProjectData.ClearProjectError();
            }
            finally
            {
                MdlVariables.abrirdoc = false;
            }
        }

        private void TxtPeriodoHon_ValueChanged(object sender, EventArgs e)
        {
            // Refilters only after FormatGridHonorarios has set the Tag, so changes made while the
            // form initialises are ignored.
            if (Information.IsNothing(DgvListadoHonorarios.Tag) == false)
                Filtrar_Honorarios();
        }

        private void CmbMesHon_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (Information.IsNothing(DgvListadoHonorarios.Tag) == false)
                Filtrar_Honorarios();
        }

        /// <summary>
        /// Checked is read through late binding from the sender. Only the box that became checked
        /// triggers a refilter, so switching between the option boxes filters once and not once per
        /// box.
        /// </summary>
        private void CheckTodosCon_CheckedChanged(object sender, EventArgs e)
        {
            if (Information.IsNothing(DgvListadoHonorarios.Tag) == false)
                if (Conversions.ToBoolean(NewLateBinding.LateGet(sender, null, "checked", new object[] {}, null, null, null)) == true)
                    Filtrar_Honorarios();
        }

        private void CheckNoConHon_CheckedChanged(object sender, EventArgs e)
        {
            if (Information.IsNothing(DgvListadoHonorarios.Tag) == false)
                if (Conversions.ToBoolean(NewLateBinding.LateGet(sender, null, "checked", new object[] {}, null, null, null)) == true)
                    Filtrar_Honorarios();
        }

        private void CheckConHon_CheckedChanged(object sender, EventArgs e)
        {
            if (Information.IsNothing(DgvListadoHonorarios.Tag) == false)
                if (Conversions.ToBoolean(NewLateBinding.LateGet(sender, null, "checked", new object[] {}, null, null, null)) == true)
                    Filtrar_Honorarios();
        }

        /// <summary>
        /// Unlike the option boxes above, this box refilters on both check and uncheck.
        /// </summary>
        private void CheckFechaHon_CheckedChanged(object sender, EventArgs e)
        {
            if (Information.IsNothing(DgvListadoHonorarios.Tag) == false)
                Filtrar_Honorarios();
        }

        private void CmbUnidadHon_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (Information.IsNothing(DgvListadoHonorarios.Tag) == false)
                Filtrar_Honorarios();
        }

        /// <summary>
        /// Volcar la grilla al excel
        /// </summary>
        private void ButtonX7_Click(object sender, EventArgs e)
        {
            // Exports the honorarios grid through the shared GridAExcel routine.
            GridAExcel(DgvListadoHonorarios);
        }

        private void BtnResultadoAnual_Click(object sender, EventArgs e)
        {
            // Show followed by Activate brings the default instance to the front if it is already
            // open.
            MyProject.Forms.FrmInformeResultadoAnual.Show();
            MyProject.Forms.FrmInformeResultadoAnual.Activate();
        }

        

        private void FrmMenuPrincipal_Shown(object sender, EventArgs e)
        {
            // The wait cursor covers the whole of Inicio. It is cleared afterwards even when no
            // user is logged in.
            UseWaitCursor = true;

            Inicio();

            UseWaitCursor = false;
            // Cached session values are filled only when login_id is not empty. Otherwise they
            // keep their previous values.
            if (Operators.CompareString(MdlVariables.login_id, "", false) != 0)
            {
                unidadNegocio = Conversions.ToString(MdlVariables.unidad());
                rutcliente = Conversions.ToString(MdlVariables.Rut_cliente());
                administrador = Conversions.ToString(MdlVariables.admin());
                usuariolog = Conversions.ToString(MdlVariables.usuariologeado());
                solopropio = Conversions.ToString(MdlVariables.solopropiosusuario());
                solopropionodo = Conversions.ToString(MdlVariables.solopropiosnodo());
            }

            // Shows a balloon with the product name and version and the server the connection was
            // made to.
            MdlVariables.Mensaje_Balloom(this, base.ProductName + "-" + base.ProductVersion, "Conexión establecida " + MdlVariables.mi_Servidor, 3, 1);
        }

        private void BtnCuentasPresupuestarias_Click(object sender, EventArgs e)
        {
            MyProject.Forms.FrmPresupuestoGrupo.Show();
            MyProject.Forms.FrmPresupuestoGrupo.Activate();
        }

        private void ButtonItem1_Click_2(object sender, EventArgs e)
        {
            MyProject.Forms.FrmInfFlujoVencto.Show();
            MyProject.Forms.FrmInfFlujoVencto.Activate();
        }

        private void BtnAnalisisCtasCorritentes_MouseHover(object sender, EventArgs e)
        {
            BtnAnalisisCtasCorritentes.Expanded = true;
        }

        private void BtnLibroCompras_MouseHover(object sender, EventArgs e)
        {
            BtnLibroCompras.Expanded = true;
        }

        private void BtnLibroVentas_MouseHover(object sender, EventArgs e)
        {
            BtnLibroVentas.Expanded = true;
        }

        private void FileSystemWatcher1_Changed(object sender, FileSystemEventArgs e)
        {
            MdlVariables.Alerta_Msgbox("File creado", "Alerta");
        }

        private void ButtonItem1_Click_3(object sender, EventArgs e)
        {
            MyProject.Forms.FrmLibrosMiPyme.Show();
            MyProject.Forms.FrmLibrosMiPyme.Activate();
        }

        /// <summary>
        /// Fills the branch combo. A synthetic first row with code 0 and "TODAS" stands for all
        /// branches, followed by the rows from priSucursales.
        /// </summary>
        private void CargaComboSucursales()
        {
            // The data source is cleared first so the combo does not keep the old list if the
            // query fails.
            CmbCodSuc.DataSource = null;
            string consulta = "SELECT 0 AS  codsuc,'TODAS' AS nomsuc";
            consulta += " UNION";
            // UNION also drops duplicate (codsuc, nomsuc) pairs. No ORDER BY is given, so the row
            // order is left to the database.
            consulta += " SELECT codsuc,nomsuc FROM priSucursales";

            try
            {
                using (SqlConnection conn = new SqlConnection(MdlVariables.StrCon))
                {
                    conn.Open();
                    var da = new SqlDataAdapter(consulta, conn);
                    var dt = new DataTable("Sucursales");
                    da.Fill(dt);

                    {
                        // ValueMember is codsuc, so SelectedValue is 0 for "TODAS" or the branch
                        // code otherwise.
                        var withBlock = CmbCodSuc;
                        withBlock.DataSource = dt;
                        withBlock.DisplayMember = "nomsuc";
                        withBlock.ValueMember = "codsuc";
                    }
                }
            }

            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception e = ex;
                // Errors are written to the log file with the exception source and stack trace,
                // and the combo is left empty.
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo " + e.Source), Name + " " + e.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);
                ProjectData.ClearProjectError();
            }
        }

        private void CmbClasificacion_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        private void BtnContabilizaciónHonorarios_Click(object sender, EventArgs e)
        {
            MyProject.Forms.FrmCentralizacionHonorarios.Show();
            MyProject.Forms.FrmCentralizacionHonorarios.Activate();
        }

        private void BtnLibroHonorarios_Click(object sender, EventArgs e)
        {
            // Runs the shared Informe routine with report code 6 and no extra arguments.
            Informe(6, null, null);
        }

        private void CmbUsuario_SelectedIndexChanged(object sender, EventArgs e)
        {
            // An empty DisplayMember means the combo is not yet bound. Together with the grid Tag
            // check, this keeps the purchases/sales filter from running during setup.
            if (Operators.CompareString(CmbUsuario.DisplayMember, "", false) != 0)

            {
                if (Information.IsNothing(DgvListadoCompraVentas.Tag) == false)
                    Filtrar_CompraVentas();
            }
        }

        private void txtRutcteCot_KeyDown(object sender, KeyEventArgs e)
        {
            // F4 on the RUT field runs the same customer search as the custom button on the
            // check-digit box.
            if (e.KeyCode == Keys.F4)
                TxtDVCompraVenta.PerformButtonCustomClick();
        }

        private void TxtNDoctoCyV_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                // The key is marked handled and suppressed so the Enter key press does nothing
                // else after running the filter.
                e.Handled = true;
                e.SuppressKeyPress = true;
                Filtrar_CompraVentas();
            }
        }

        private void CmbCodDoc_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (Operators.CompareString(CmbCodDoc.DisplayMember, "", false) != 0)

            {
                if (Information.IsNothing(DgvListadoCompraVentas.Tag) == false)
                    Filtrar_CompraVentas();
            }
        }

        /// <summary>
        /// Busca un cliente en el aux cliente y lo carga en los textos
        /// </summary>
        private void TextBoxX1_ButtonCustomClick(object sender, EventArgs e)
        {
            // codigocte is cleared first, so an empty value afterwards means the search dialog
            // returned nothing.
            MdlVariables.codigocte = null;

            // For Panama the ayuClientes dialog is used and its result is not read here. Otherwise
            // the AyuClientes code is copied into codigocte.
            if (MdlVariables.panama)
            {
                ayuClientes f = new ayuClientes();
                f.ShowDialog();
            }

            else
            {
                AyuClientes f = new AyuClientes(MdlVariables.StrCon, unRegistro.nombrefantasia.ToUpper());
                f.ShowDialog();
                MdlVariables.codigocte = f.Codigo;
            }

            // Lets pending UI messages run after the modal dialog closes and before the fields are
            // updated.
            Application.DoEvents();
            
            // The method stops when no code came back or when a numeric code equals 0. A
            // non-numeric code goes on to ConvertsToInteger below and throws there.
            if (string.IsNullOrEmpty(MdlVariables.codigocte))
                return;

            if (Versioned.IsNumeric(MdlVariables.codigocte) == true)
                if (Conversion.Val(MdlVariables.codigocte) == 0d)
                    return;

            // The Tag on the check-digit box is set before the RUT value changes, so handlers on
            // those controls can see it during the update.
            TxtDVCompraVenta.Tag = 1;
            txtRutcteCot.Value = Conversions.ToInteger(MdlVariables.codigocte);

            // The RUT value's text is passed to dv, and the result is put in the check-digit box.
            TxtDVCompraVenta.Text = dv(txtRutcteCot.Value.ToString());
            txtRutcteCot.Focus();
        }

        /// <summary>
        /// Ordena el documento ascendente pero tomando como base el campo número
        /// </summary>
        private void dgvBills_ColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            // Only clicks on the "numero" header are handled here. Other columns keep the grid's
            // default behaviour.
            if (Operators.CompareString(DgvListadoCompraVentas.Columns[e.ColumnIndex].Name, "numero", false) != 0)
                return;

            // Sorting is done on the ORDENNUM column. Its sort glyph also stores the toggle state
            // between clicks.
            DataGridViewColumn oldColumn = DgvListadoCompraVentas.Columns["ORDENNUM"];
            ListSortDirection ordenar;

            // Toggle trace: ORDENNUM glyph None gives a Descending sort, then ORDENNUM is marked
            // Ascending and numero None. The next click sees Ascending, sorts Ascending, clears
            // ORDENNUM and shows Ascending on numero. So the first click sorts descending and each
            // later click alternates.
            if (oldColumn.HeaderCell.SortGlyphDirection == System.Windows.Forms.SortOrder.None)
                ordenar = ListSortDirection.Descending;
            else
            {
                ordenar = ListSortDirection.Ascending;
            }

            DataView dv = ((DataTable)DgvListadoCompraVentas.DataSource).DefaultView;
            // The grid must be bound to a DataTable here. The cast above throws for any other data
            // source.
            DgvListadoCompraVentas.Sort(oldColumn, ordenar);

            if (ordenar == ListSortDirection.Ascending)
            {
                oldColumn.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.None;
                DgvListadoCompraVentas.Columns["numero"].HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.Ascending;
            }
            else
            {
                oldColumn.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.Ascending;
                DgvListadoCompraVentas.Columns["numero"].HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.None;
            }
        }

        private void CmbClasificacion_KeyDown(object sender, KeyEventArgs e)
        {
            // F4 on this combo only resets retornoInteger and opens no dialog.
            if (e.KeyCode == Keys.F4)
                MdlVariables.retornoInteger = 0L;
        }

        private void CmbUnidadIni_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F4)
            {
                // retornoInteger is reset to 0 before the cost-centre dialog opens, so 0
                // afterwards means nothing was chosen.
                MdlVariables.retornoInteger = 0L;
                MyProject.Forms.ayuCentroCosto.ShowDialog();
                // The dialog's default instance is disposed after closing, so each F4 gets a fresh
                // one.
                MyProject.Forms.ayuCentroCosto.Dispose();
                Application.DoEvents();
                // Marking the key handled stops F4 from also toggling the combo's dropdown.
                e.Handled = true;
                if (MdlVariables.retornoInteger != 0L)
                {
                    Application.DoEvents();
                    // SelectedValue receives the long code. If no item has that value, the
                    // selection does not move to a matching entry.
                    CmbUnidadIni.SelectedValue = MdlVariables.retornoInteger;
                }
            }
        }

        private void CmbUnidadHon_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F4)
            {
                // Same F4 cost-centre lookup as CmbUnidadIni_KeyDown, writing to the honorarios
                // unit combo. Setting SelectedValue also fires CmbUnidadHon_SelectedIndexChanged,
                // which refilters the grid.
                MdlVariables.retornoInteger = 0L;
                MyProject.Forms.ayuCentroCosto.ShowDialog();
                MyProject.Forms.ayuCentroCosto.Dispose();
                Application.DoEvents();
                e.Handled = true;
                if (MdlVariables.retornoInteger != 0L)
                {
                    Application.DoEvents();
                    CmbUnidadHon.SelectedValue = MdlVariables.retornoInteger;
                }
            }
        }

        private void ButtonItem1_Click_4(object sender, EventArgs e)
        {
            MyProject.Forms.FrmImpComprobante.Show();
            MyProject.Forms.FrmImpComprobante.Activate();
        }

        /// <summary>
        /// Reuses an open FrmInformePresupuesto only if its Tag equals 0. Instances with another
        /// Tag are skipped, and then a new form tagged 0 is opened.
        /// </summary>
        private void BtnInformePresupuestoAnual_Click(object sender, EventArgs e)
        {
            FrmInformePresupuesto f;
            foreach (Form k in MyProject.Application.OpenForms)
            {
                // Open forms are matched by Name against the default instance's Name.
                if (Operators.CompareString(k.Name, (MyProject.Forms.FrmInformePresupuesto.Name), false) != 0)
                    continue;
                if (Operators.ConditionalCompareObjectEqual(k.Tag, 0, false))
                {
                    k.Activate();
                    return;
                }
            }
            f = new FrmInformePresupuesto();
            f.Tag = 0;
            f.Show();
        }
    }
}
#endregion
