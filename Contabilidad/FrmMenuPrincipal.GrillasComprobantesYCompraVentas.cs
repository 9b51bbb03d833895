/*
 * Hosts the menu handlers that open and refill two list tabs. The vouchers tab uses its Tag 1, 2
 * or 3 for incomes, expenses or transfers, and the purchase/sale tab uses its Tag 1 or 2 for
 * purchases or sales. Each menu handler reselects its tab when that tab is already visible with
 * the same Tag; otherwise it resets the filters, reloads combo data from SQL Server and calls
 * Filtrar_Comprobantes or Filtrar_CompraVentas. A grid's Tag being non-Nothing is the signal that
 * lets combo, year and month changes refilter on their own. Double-clicking a voucher row opens a
 * detail form, and GridAExcel writes a grid's shown columns to a semicolon-separated CSV and hands
 * it to xdg-open.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : global::DevComponents.DotNetBar.Office2007RibbonForm
    {
        private void ButtonItem57_Click(object sender, global::System.EventArgs e)
        {
            // The `&` operator evaluates both sides, so the Tag is converted even when the tab is
            // hidden. Only a visible tab already showing incomes (Tag "1") is just brought
            // forward; any other state falls through to a full reset and requery.
            if (this.SuperTabItemComprobantes.Visible & Conversions.ToString(this.SuperTabItemComprobantes.Tag).ToString().CompareTo("1") == 0)
            {
                this.SuperTabControl1.SelectedTab = this.SuperTabItemComprobantes;
            }
            else
            {
                this.Carga_cmbOrigen();
                // Resets the start date to today with the time part stripped.
                this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                this.CheckFecha.Checked = false;
                this.ChkCompEliminados.Checked = false;
                // The integer 1 stored here reads back as "1" through the string conversion above.
                // It is also the value DgvListaIngresos_CellDoubleClick checks to decide which
                // detail form to open.
                this.SuperTabItemComprobantes.Tag = 1;
                this.SuperTabItemComprobantes.Text = "Ingresos";
                this.CheckUltMes.Checked = true;
                // Rebinds CmbUsuarios and moves it to its first row before a value is chosen
                // below.
                this.CargaUsuario();
                // VB string comparison treats Nothing as equal to "", so only a Nothing usuariolog
                // reaches the else branch. Any other value, even an empty string, takes the first
                // branch.
                if (!Information.IsNothing(this.usuariolog) | Operators.CompareString(this.usuariolog, "", false) != 0)
                {
                    // administrador equal to 1 explicitly enables the user filter. In both
                    // branches the 'All' row added by CargaUsuario is selected. The non-admin
                    // branch leaves Enabled as it already was.
                    if (Conversions.ToDouble(this.administrador) == 1.0)
                    {
                        this.CmbUsuarios.Enabled = true;
                        this.CmbUsuarios.SelectedValue = "All";
                    }
                    else
                    {
                        this.CmbUsuarios.SelectedValue = "All";
                    }
                }
                else
                {
                    this.CmbUsuarios.Enabled = true;
                }
                // Runs the voucher query with the filters just set. tipoComprobante is assigned
                // only after this call returns.
                this.Filtrar_Comprobantes();
                this.tipoComprobante = 1;
            }
        }

        private void CargaUsuario()
        {
            string text = "  SELECT 'TODOS' as login,'All' as valor";
            text += " UNION";
            text += " SELECT login,login as valor FROM [PELDAREX].[dbo].[Usuarios]";
            text = text + " where rutcliente=@rutcliente";
            text += " order by  valor asc";
            try
            {
                using (SqlConnection sqlConnection = new SqlConnection(MdlVariables.StrCon))
                {
                    sqlConnection.Open();
                    SqlDataAdapter selectCommand = new SqlDataAdapter(text, sqlConnection);
                    selectCommand.SelectCommand.Parameters.AddWithValue("@rutcliente", (object)this.rutcliente ?? DBNull.Value);
                    DataTable dataTable = new DataTable("Tabla1");
                    selectCommand.Fill(dataTable);
                    // Both combos are bound to the same DataTable on the same form. They therefore
                    // share one CurrencyManager, and moving the position in one moves the other.
                    this.CmbUsuarios.DataSource = dataTable;
                    this.CmbUsuarios.DisplayMember = "login";
                    this.CmbUsuarios.ValueMember = "valor";
                    this.CmbUsuarios.SelectedIndex = 0;
                    this.CmbUsuarioActivo.DataSource = dataTable;
                    this.CmbUsuarioActivo.DisplayMember = "login";
                    this.CmbUsuarioActivo.ValueMember = "valor";
                }
            }
            catch (Exception ex)
            {
                // Failures are logged through MdlVariables.Log with the message and stack trace
                // and then swallowed, so callers carry on without an exception.
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + ex2.Message), Name + " " + ex2.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Same query as CargaUsuario, but the synthetic row's value is '(All)' rather than 'All'.
        /// Only CmbUsuarioActivo is rebound, and it preselects that '(All)' row, so code that
        /// selects "All" will not find it in this list.
        /// </summary>
        private void CargaUsuarioActivo()
        {
            string text = "  SELECT 'TODOS' as login,'(All)' as valor";
            text += " UNION";
            text += " SELECT login,login as valor FROM [PELDAREX].[dbo].[Usuarios]";
            text = text + " where rutcliente=@rutcliente";
            text += " order by  valor asc";
            try
            {
                using (SqlConnection sqlConnection = new SqlConnection(MdlVariables.StrCon))
                {
                    sqlConnection.Open();
                    SqlDataAdapter selectCommand = new SqlDataAdapter(text, sqlConnection);
                    selectCommand.SelectCommand.Parameters.AddWithValue("@rutcliente", (object)this.rutcliente ?? DBNull.Value);
                    DataTable dataTable = new DataTable("Tabla1");
                    selectCommand.Fill(dataTable);
                    this.CmbUsuarioActivo.DataSource = dataTable;
                    this.CmbUsuarioActivo.DisplayMember = "login";
                    this.CmbUsuarioActivo.ValueMember = "valor";
                    this.CmbUsuarioActivo.SelectedValue = "(All)";
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + ex2.Message), Name + " " + ex2.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// The handler is detached first so that rebinding and resetting the index do not fire
        /// Filtrar_Comprobantes. Removing a handler that is not attached does nothing, so the final
        /// `+=` leaves exactly one subscription even after repeated calls.
        /// </summary>
        private void Carga_cmbOrigen()
        {
            this.cmbOrigenOC.SelectedIndexChanged -= this.cmbOrigenOC_SelectedIndexChanged;
            // Each item is an origin code (key) with its display text (value). A BindingSource
            // over a Dictionary lists KeyValuePair items, which is why the members bound below are
            // "Key" and "Value".
            this.cmbOrigenOC.DataSource = new BindingSource(new Dictionary<string, string>
            {
                {
                    "ALL",
                    "TODOS"
                },
                {
                    "VYC",
                    "AUX-VENTAS"
                },
                {
                    "CYV",
                    "COMPRAS"
                },
                {
                    "CON",
                    "CONTABILIDAD"
                },
                {
                    "FIN",
                    "FINANZAS"
                },
                {
                    "HON",
                    "HONORARIOS"
                },
                {
                    "INV",
                    "INVENTARIO"
                },
                {
                    "PRO",
                    "PRODUCCIÓN"
                },
                {
                    "REM",
                    "REMUNERACIONES"
                },
                {
                    "REN",
                    "RENDICIÓN"
                },
                {
                    "VEN",
                    "VENTAS"
                }
            }, null);
            this.cmbOrigenOC.DisplayMember = "Value";
            this.cmbOrigenOC.ValueMember = "Key";
            this.cmbOrigenOC.SelectedIndex = 0;
            this.cmbOrigenOC.SelectedIndexChanged += this.cmbOrigenOC_SelectedIndexChanged;
        }

        /// <summary>
        /// The grid's Tag acts as a loaded marker. While it is Nothing, changing the origin does
        /// not run a query.
        /// </summary>
        private void cmbOrigenOC_SelectedIndexChanged(object sender, global::System.EventArgs e)
        {
            if (!Information.IsNothing(this.DgvListaComprobantes.Tag))
            {
                this.Filtrar_Comprobantes();
            }
        }

        /// <summary>
        /// Same flow as ButtonItem57_Click, but for expenses: Tag "2", caption "Egresos",
        /// tipoComprobante 2.
        /// </summary>
        private void ButtonItem58_Click(object sender, global::System.EventArgs e)
        {
            if (this.SuperTabItemComprobantes.Visible & Conversions.ToString(this.SuperTabItemComprobantes.Tag).ToString().CompareTo("2") == 0)
            {
                this.SuperTabControl1.SelectedTab = this.SuperTabItemComprobantes;
            }
            else
            {
                this.Carga_cmbOrigen();
                this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                this.CheckFecha.Checked = false;
                this.ChkCompEliminados.Checked = false;
                this.SuperTabItemComprobantes.Tag = 2;
                this.SuperTabItemComprobantes.Text = "Egresos";
                this.CheckUltMes.Checked = true;
                this.CargaUsuario();
                if (!Information.IsNothing(this.usuariolog) | Operators.CompareString(this.usuariolog, "", false) != 0)
                {
                    if (Conversions.ToDouble(this.administrador) == 1.0)
                    {
                        this.CmbUsuarios.Enabled = true;
                        this.CmbUsuarios.SelectedValue = "All";
                    }
                    else
                    {
                        this.CmbUsuarios.SelectedValue = "All";
                    }
                }
                else
                {
                    this.CmbUsuarios.Enabled = true;
                }
                this.Filtrar_Comprobantes();
                this.tipoComprobante = 2;
            }
        }

        /// <summary>
        /// Same flow again for transfers: Tag "3", caption "Traspasos", tipoComprobante 3.
        /// </summary>
        private void ButtonItem59_Click(object sender, global::System.EventArgs e)
        {
            if (this.SuperTabItemComprobantes.Visible & Conversions.ToString(this.SuperTabItemComprobantes.Tag).ToString().CompareTo("3") == 0)
            {
                this.SuperTabControl1.SelectedTab = this.SuperTabItemComprobantes;
            }
            else
            {
                this.Carga_cmbOrigen();
                this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                this.CheckFecha.Checked = false;
                this.ChkCompEliminados.Checked = false;
                this.SuperTabItemComprobantes.Tag = 3;
                this.SuperTabItemComprobantes.Text = "Traspasos";
                this.CheckUltMes.Checked = true;
                this.CargaUsuario();
                if (!Information.IsNothing(this.usuariolog) | Operators.CompareString(this.usuariolog, "", false) != 0)
                {
                    if (Conversions.ToDouble(this.administrador) == 1.0)
                    {
                        this.CmbUsuarios.Enabled = true;
                        this.CmbUsuarios.SelectedValue = "All";
                    }
                    else
                    {
                        this.CmbUsuarios.SelectedValue = "All";
                    }
                }
                else
                {
                    this.CmbUsuarios.Enabled = true;
                }
                this.Filtrar_Comprobantes();
                this.tipoComprobante = 3;
            }
        }

        /// <summary>
        /// Hiding the tab makes the Visible test in the three voucher handlers fail. Their next
        /// click therefore does a full reset and requery, even if the Tag still matches.
        /// </summary>
        private void ButtonX3_Click(object sender, global::System.EventArgs e)
        {
            this.SuperTabItemComprobantes.Visible = false;
        }

        private void cargarDocumentos()
        {
            try
            {
                string text = "SELECT codSII,upper(Desdocsii) as Desdocsii FROM VenDocumentossII where marcacyv=1 ";
                text += " UNION";
                text += " SELECT 0 as codSII, 'TODOS' as Desdocsii ORDER BY codSII";
                using (SqlConnection sqlConnection = new SqlConnection(MdlVariables.StrCon))
                {
                    sqlConnection.Open();
                    SqlDataAdapter selectCommand = new SqlDataAdapter(text, sqlConnection);
                    DataTable dataTable = new DataTable("nomdoc");
                    selectCommand.Fill(dataTable);
                    this.CmbCodDoc.DataSource = dataTable;
                    this.CmbCodDoc.DisplayMember = "Desdocsii";
                    this.CmbCodDoc.ValueMember = "codSII";
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – «{0}»", "al cargar combo" + ex2.Source), Name + " " + ex2.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Alerta", true);
                ProjectData.ClearProjectError();
            }
        }

        private void ButtonItem21_Click(object sender, global::System.EventArgs e)
        {
            // Both status filters are reset before the early-out test, so they go back to their
            // first entry even when the tab is only reselected.
            this.cmbEstadoAprobacionOrden.SelectedIndex = 0;
            this.CmbEstadoPagoCyV.SelectedIndex = 0;
            if (this.SuperTabItemCompraVenta.Visible & Conversions.ToString(this.SuperTabItemCompraVenta.Tag).ToString().CompareTo("1") == 0)
            {
                this.SuperTabControl1.SelectedTab = this.SuperTabItemCompraVenta;
            }
            else
            {
                // The grid Tag is cleared before the year and month are set below. Because
                // TxtAño_ValueChanged and CmbMes_SelectedIndexChanged only refilter when that Tag
                // is set, the setup does not fire extra queries.
                this.DgvListadoCompraVentas.Tag = null;
                this.DgvListadoCompraVentas.DataSource = null;
                // One-time setup that runs only when the tab is hidden. It loads business units
                // and document types, then reads the current period. Mes is 1-based and CmbMes is
                // 0-based, so Mes 3 selects index 2; Mes 0 gives -1, which clears the selection.
                if (!this.SuperTabItemCompraVenta.Visible)
                {
                    this.CargaUNegocios(false);
                    this.cargarDocumentos();
                    this.Parametros.Leer();
                    this.TxtAño.Value = checked((decimal)this.Parametros.Periodo);
                    this.CmbMes.SelectedIndex = checked(this.Parametros.Mes - 1);
                    this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                    this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                }
                // Runs after CargaUNegocios so that the SelectedValue it sets can match a loaded
                // unit.
                this.validaUnegocioCyV();
                this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                this.SuperTabItemCompraVenta.Tag = 1;
                this.SuperTabItemCompraVenta.Text = "Compras";
                this.SuperTabItemCompraVenta.Visible = true;
                this.SuperTabControl1.SelectedTab = this.SuperTabItemCompraVenta;
                this.CheckTodos.Checked = true;
                // The payment-status filter and its label are shown only for purchases;
                // ButtonItem19_Click_1 hides them for sales.
                this.CmbEstadoPagoCyV.Visible = true;
                this.LabelX86.Visible = true;
                this.Filtrar_CompraVentas();
            }
        }

        /// <summary>
        /// Applies the logged-in user's business unit to CmbUnidadIni. A unit below 1 leaves the
        /// combo editable and selects -1. A locked user (bloqueoUnegocio 1) gets the combo disabled
        /// on their unit. Otherwise their unit is only preselected. For example, unit 4 with lock 1
        /// disables the combo on 4.
        /// </summary>
        private void validaUnegocioCyV()
        {
            this.Parametros.LeerUninegocioUsuario(MdlVariables.login_id);
            if (this.Parametros.uninegocioUsuario < 1)
            {
                this.CmbUnidadIni.Enabled = true;
                this.CmbUnidadIni.SelectedValue = -1;
            }
            else if (this.Parametros.bloqueoUnegocio == 1)
            {
                this.CmbUnidadIni.Enabled = false;
                this.CmbUnidadIni.SelectedValue = this.Parametros.uninegocioUsuario;
            }
            else
            {
                this.CmbUnidadIni.Enabled = true;
                this.CmbUnidadIni.SelectedValue = this.Parametros.uninegocioUsuario;
            }
        }

        /// <summary>
        /// Sales counterpart of ButtonItem21_Click. It sets Tag 2 and the caption "Ventas", hides
        /// the payment filter, and does not reset CmbEstadoPagoCyV.
        /// </summary>
        private void ButtonItem19_Click_1(object sender, global::System.EventArgs e)
        {
            this.cmbEstadoAprobacionOrden.SelectedIndex = 0;
            if (this.SuperTabItemCompraVenta.Visible & Conversions.ToString(this.SuperTabItemCompraVenta.Tag).ToString().CompareTo("2") == 0)
            {
                this.SuperTabControl1.SelectedTab = this.SuperTabItemCompraVenta;
            }
            else
            {
                this.DgvListadoCompraVentas.Tag = null;
                this.DgvListadoCompraVentas.DataSource = null;
                if (!this.SuperTabItemCompraVenta.Visible)
                {
                    this.CargaUNegocios(false);
                    this.cargarDocumentos();
                    this.Parametros.Leer();
                    this.TxtAño.Value = checked((decimal)this.Parametros.Periodo);
                    this.CmbMes.SelectedIndex = checked(this.Parametros.Mes - 1);
                    this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                    this.dtpFecIniOC.Value = DateAndTime.Now.Date;
                }
                this.validaUnegocioCyV();
                this.SuperTabItemCompraVenta.Tag = 2;
                this.SuperTabItemCompraVenta.Text = "Ventas";
                this.SuperTabItemCompraVenta.Visible = true;
                this.SuperTabControl1.SelectedTab = this.SuperTabItemCompraVenta;
                this.CheckTodos.Checked = true;
                this.CmbEstadoPagoCyV.Visible = false;
                this.LabelX86.Visible = false;
                this.Filtrar_CompraVentas();
            }
        }

        /// <summary>
        /// Opens a voucher detail form, reusing an open one for the same voucher. The return value
        /// is never assigned, so it is always Nothing. MdlVariables.abrir_comprobante is true while
        /// the search and open run and is set back to false on both exit paths.
        /// </summary>
        private object AbrirComprobante(string[] datos)
        {
            object result = default;
            MdlVariables.abrir_comprobante = true;
            string[] tag = new string[5];
            frmComprobante form = new frmComprobante();
            int num = checked(Application.OpenForms.Count - 1);
            for (int i = 0; i <= num; i++)
            {
                // Forms are matched by the Name of the frmComprobante default instance. Only open
                // forms with that Name have their Tag array inspected.
                if (Operators.CompareString(Application.OpenForms[i].Name, My.MyProject.Forms.frmComprobante.Name, false) == 0)
                {
                    form = (frmComprobante)Application.OpenForms[i];
                    tag = (string[])form.Tag;
                    // A voucher is identified by slots 0, 1 and 3 of the array (type, number,
                    // date). Slot 2 is not compared, so two requests that differ only there reuse
                    // the same window.
                    if (!Information.IsNothing(form.Tag) && Operators.CompareString(datos[0], tag[0], false) == 0 & Operators.CompareString(datos[1], tag[1], false) == 0 & Operators.CompareString(datos[3], tag[3], false) == 0)
                    {
                        form.Activate();
                        MdlVariables.abrir_comprobante = false;
                        return result;
                    }
                }
            }
            form = new frmComprobante();
            form.Tag = datos;
            // The new form gets the same deleted-vouchers flag the list was filtered with.
            form.eliminado = this.ChkCompEliminados.Checked;
            form.Show();
            MdlVariables.abrir_comprobante = false;
            return result;
        }

        private void DgvListaIngresos_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            // Header clicks arrive with index -1 and are ignored.
            if (e.RowIndex >= 0 && e.ColumnIndex >= 0)
            {
                if (this.SuperTabItemComprobantes.Visible)
                {
                    string text = Conversions.ToString(this.SuperTabItemComprobantes.Tag);
                    // Tags 1 to 3 (voucher lists) open frmComprobante through AbrirComprobante.
                    // Tags 4 and 5 open a purchase/sale document form. Any other Tag does nothing.
                    if (Operators.CompareString(text, "1", false) == 0 || Operators.CompareString(text, "2", false) == 0 || Operators.CompareString(text, "3", false) == 0)
                    {
                        string[] datos = new string[]
                        {
                            Conversions.ToString(this.DgvListaComprobantes.Rows[e.RowIndex].Cells["tipo"].Value),
                            Conversions.ToString(this.DgvListaComprobantes.Rows[e.RowIndex].Cells["numero"].Value),
                            Conversions.ToString(0),
                            Conversions.ToString(this.DgvListaComprobantes.Rows[e.RowIndex].Cells["fecha"].Value),
                            null
                        };
                        this.AbrirComprobante(datos);
                    }
                    else if (Operators.CompareString(text, "4", false) == 0 || Operators.CompareString(text, "5", false) == 0)
                    {
                        // Builds an 11-slot array from the row's month, period, entry type,
                        // document type, sequence number, document number and tax id; the last
                        // four slots stay null. A new FrmDocumentoscyv is opened on every
                        // double-click, with no reuse check.
                        string[] datos2 = new string[]
                        {
                            Conversions.ToString(this.DgvListaComprobantes.Rows[e.RowIndex].Cells["mesnum"].Value),
                            Conversions.ToString(this.DgvListaComprobantes.Rows[e.RowIndex].Cells["periodo"].Value),
                            Conversions.ToString(this.DgvListaComprobantes.Rows[e.RowIndex].Cells["tipo_ingreso"].Value),
                            Conversions.ToString(this.DgvListaComprobantes.Rows[e.RowIndex].Cells["tipo_documento"].Value),
                            Conversions.ToString(this.DgvListaComprobantes.Rows[e.RowIndex].Cells["correlativo"].Value),
                            Conversions.ToString(this.DgvListaComprobantes.Rows[e.RowIndex].Cells["num_documento"].Value),
                            Conversions.ToString(this.DgvListaComprobantes.Rows[e.RowIndex].Cells["rut"].Value),
                            null,
                            null,
                            null,
                            null
                        };
                        // The flag is raised before the form is shown; this handler does not clear
                        // it.
                        MdlVariables.abrir_comprobante = true;
                        FrmDocumentoscyv frmDocumentoscyv = new FrmDocumentoscyv();
                        frmDocumentoscyv.Tag = datos2;
                        frmDocumentoscyv.Show();
                    }
                }
            }
        }

        private void ButtonItem23_Click(object sender, global::System.EventArgs e)
        {
            // Show then Activate on the default instance brings the form to the front whether or
            // not it was already open.
            My.MyProject.Forms.FrmAbreCierraMes.Show();
            My.MyProject.Forms.FrmAbreCierraMes.Activate();
        }

        private void ButtonItem53_Click(object sender, global::System.EventArgs e)
        {
            My.MyProject.Forms.FrmLibrosElectronico.Show();
            My.MyProject.Forms.FrmLibrosElectronico.Activate();
        }

        private void ButtonItem13_Click(object sender, global::System.EventArgs e)
        {
            My.MyProject.Forms.FrmPerfiles.Show();
            My.MyProject.Forms.FrmPerfiles.Activate();
        }
        private void BtnexportarOC_Click(object sender, global::System.EventArgs e)
        {
            // Exports the voucher list as it is currently shown.
            this.GridAExcel(this.DgvListaComprobantes);
        }
        /// <summary>
        /// Writes the grid to CSV and always returns Nothing. Cancelling the save dialog returns
        /// before the status label is touched.
        /// </summary>
        public object GridAExcel(DataGridView migrid)
        {
            object result = default;
            string text = string.Empty;
            using (SaveFileDialog saveFileDialog = new SaveFileDialog
            {
                Title = "Guardar exportación",
                Filter = "Archivos CSV (*.csv)|*.csv",
                DefaultExt = "csv",
                AddExtension = true,
                FileName = "Exportacion_" + DateAndTime.Now.ToString("yyyyMMdd_HHmmss") + ".csv"
            })
            {
                if (saveFileDialog.ShowDialog() != DialogResult.OK)
                    return result;
                text = saveFileDialog.FileName;
            }

            // The label's current text is kept in its Tag and restored in the finally block.
            // DoEvents lets the "Generando Archivo..." text paint before the blocking write.
            this.LblInfListado.Tag = this.LblInfListado.Text;
            this.LblInfListado.Text = "Generando Archivo...";
            Application.DoEvents();

            try
            {
                // Finds the highest DisplayIndex among visible columns. The column named "rendido"
                // counts even when hidden. If there are none, the return below still runs the
                // finally block and restores the label.
                int num = -1;
                foreach (DataGridViewColumn dataGridViewColumn in migrid.Columns)
                {
                    if (dataGridViewColumn.Visible || Operators.CompareString(dataGridViewColumn.Name, "rendido", false) == 0)
                        if (dataGridViewColumn.DisplayIndex > num)
                            num = dataGridViewColumn.DisplayIndex;
                }
                if (num < 0)
                    return result;

                // Columns are slotted by DisplayIndex so the file follows the on-screen order, and
                // the null gaps left by hidden columns are dropped below. For example, shown
                // columns at display positions 0, 2 and 5 give a 6-slot array and a 3-column
                // export in that order.
                DataGridViewColumn[] array = new DataGridViewColumn[checked(num + 1)];
                foreach (DataGridViewColumn dataGridViewColumn2 in migrid.Columns)
                {
                    if (dataGridViewColumn2.Visible || Operators.CompareString(dataGridViewColumn2.Name, "rendido", false) == 0)
                        array[dataGridViewColumn2.DisplayIndex] = dataGridViewColumn2;
                }

                List<DataGridViewColumn> list = new List<DataGridViewColumn>();
                DataGridViewColumn[] array2 = array;
                for (int i = 0; i < array2.Length; i = checked(i + 1))
                {
                    DataGridViewColumn dataGridViewColumn3 = array2[i];
                    if (dataGridViewColumn3 != null)
                        list.Add(dataGridViewColumn3);
                }

                // Overwrites any existing file. UTF8Encoding(true) writes a byte-order mark so
                // readers can detect UTF-8 in accented headers.
                using (StreamWriter writer = new StreamWriter(text, false, new UTF8Encoding(true)))
                {
                    List<string> list2 = new List<string>();
                    int num2 = checked(list.Count - 1);
                    for (int j = 0; j <= num2; j = checked(j + 1))
                        list2.Add(EscaparCsv(list[j].HeaderText.ToUpper()));
                    writer.WriteLine(string.Join(";", list2));

                    foreach (DataGridViewRow dataGridViewRow in migrid.Rows)
                    {
                        // Skips the placeholder row for new entries.
                        if (dataGridViewRow.IsNewRow) continue;
                        List<string> list3 = new List<string>();
                        int num3 = checked(list.Count - 1);
                        for (int k = 0; k <= num3; k = checked(k + 1))
                        {
                            // The cell is read by the column's Index in Columns, not by its
                            // DisplayIndex.
                            object value = dataGridViewRow.Cells[list[k].Index].Value;
                            string item;

                            // Null and DBNull become empty fields. Any value Information.IsDate
                            // accepts, including text that parses as a date, is written as
                            // dd-MM-yyyy, except in the column at index 14, which keeps its
                            // ToString form.
                            if (value == null || Information.IsDBNull(RuntimeHelpers.GetObjectValue(value)))
                                item = string.Empty;
                            else if (Information.IsDate(RuntimeHelpers.GetObjectValue(value)) && list[k].Index != 14)
                                item = Conversions.ToDate(value).ToString("dd-MM-yyyy");
                            else
                                item = value.ToString();

                            list3.Add(EscaparCsv(item));
                        }
                        writer.WriteLine(string.Join(";", list3));
                    }
                }
                // Runs only after the file is closed. If xdg-open is missing or fails, the catch
                // shows the error, but the CSV has already been written.
                Process.Start("xdg-open", "\"" + text + "\"");
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // Any failure is shown in a message box, and the method still returns Nothing.
                Interaction.MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar a Excel");
                ProjectData.ClearProjectError();
            }
            finally
            {
                this.LblInfListado.Text = Conversions.ToString(this.LblInfListado.Tag);
            }
            return result;
        }
        /// <summary>
        /// Quotes a field only if it contains the ';' delimiter, a double quote, CR or LF, and
        /// doubles inner quotes. For example, ab"c;d becomes "ab""c;d". Commas are left bare
        /// because ';' is the separator, and null becomes an empty field.
        /// </summary>
        private string EscaparCsv(string texto)
        {
            if (texto == null)
                return string.Empty;
            if (
                texto.IndexOf(';') >= 0
                || texto.IndexOf('"') >= 0
                || texto.IndexOf('\n') >= 0
                || texto.IndexOf('\r') >= 0
            )
            {
                return "\"" + texto.Replace("\"", "\"\"") + "\"";
            }

            return texto;
        }

        /// <summary>
        /// DBNull maps to 0. Anything else goes through VB conversion, so a numeric string such as
        /// "12" gives 12 and non-numeric text throws InvalidCastException.
        /// </summary>
        private long NullToLong(object valor)
        {
            if (Information.IsDBNull(valor))
                return 0L;
            return Conversions.ToLong(valor);
        }

        /// <summary>
        /// Releases a COM wrapper. Any exception, such as passing a non-COM object, is swallowed,
        /// and a full garbage collection is forced in every case.
        /// </summary>
        private void releaseObject(object obj)
        {
            try
            {
                Marshal.ReleaseComObject(RuntimeHelpers.GetObjectValue(obj));
                obj = null;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                obj = null;
                ProjectData.ClearProjectError();
            }
            finally
            {
                GC.Collect();
            }
        }

        private void CmbMes_SelectedIndexChanged(object sender, global::System.EventArgs e)
        {
            // Refilters on month change only after the purchase/sale grid has been tagged. The
            // menu handlers clear the Tag before they set the month, so their setup does not
            // trigger a query.
            if (!Information.IsNothing(this.DgvListadoCompraVentas.Tag))
            {
                this.Filtrar_CompraVentas();
            }
        }

        private void BtnFiltrarCompraVenta_Click(object sender, global::System.EventArgs e)
        {
            // Always runs the purchase/sale query, whatever the grid's Tag.
            this.Filtrar_CompraVentas();
        }

        private void TxtAño_ValueChanged(object sender, global::System.EventArgs e)
        {
            // Same gate as the month combo: year changes refilter only once the grid's Tag is set.
            if (!Information.IsNothing(this.DgvListadoCompraVentas.Tag))
            {
                this.Filtrar_CompraVentas();
            }
        }
    }
}
