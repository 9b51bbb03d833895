using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using PrixusAyudantes;
using PrixusUtiles;
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Windows.Forms;
using static Contabilidad.My.MyProject;
using static PrixusAyudantes.AyuClientes;

namespace Contabilidad
{
    public partial class ayudoctosMasivo : DevComponents.DotNetBar.Office2007Form
    {
        private Clientes unCliente;
        private string colum;
        private int Col;
        private string id_cuenta;
        private ClsParametrosCon parametros;
        public Object txtNomina;
        public Object TxtClienteI;
        public Object cuentaContable;
        public Object DTPEmisionHasta;
        public Object DTPVenctoHasta;
        public Object rutB;
        public Object nomcteB;
        public Object saldoB;
        public Object Comparison;
        private BD miBD;

        public Object rowpaso;

        public ayudoctosMasivo()
        {
            Load += ayuBodegas_Load;
            miBD = new BD(MdlVariables.StrCon);
            InitializeComponent();
        }

        public System.Data.DataTable ShowDialog()
        {
            base.ShowDialog();
            return MdlVariables.tDataSource;
        }
        private void ayuBodegas_Load(Object sender, System.EventArgs e)
        {
            parametros = new ClsParametrosCon(MdlVariables.StrCon);
            unCliente = new Clientes(MdlVariables.StrCon);
            parametros.Leer();
            this.Tag = null;
            this.Text = "Documentos Pendientes";
            ChkFecEmision.Checked = false;
            ChkFecVencimiento.Checked = false;
            dtpFecEmision.Value = Conversions.ToDate(DTPEmisionHasta);
            DtpFecVencimiento.Value = Conversions.ToDate(DTPVenctoHasta);
            TxtRutDesde.Select();
            TxtRutDesde.Focus();
            TxtRutDesde.Text = Conversions.ToString(TxtClienteI);
            btnFiltrar.Focus();
            btnFiltrar.Select();
            txtBuscar.Clear();
            FILTRAR();
            MdlVariables.tDataSource = ((DataTable)dgvAyuda.DataSource).Clone();
            dgvAyuda.Focus();
        }
        private void dgvAyuda_KeyPress(Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            if (dgvAyuda.RowCount > 0)
            {
                DataGridViewRow unaFila = dgvAyuda.CurrentRow;
                Col = dgvAyuda.CurrentCell.ColumnIndex;
                char caracter = e.KeyChar;
                if (caracter >= ' ' && caracter <= '~')
                {
                    colum = Conversions.ToString(Col);
                    Pn_Buscar.Visible = true;
                    txtBuscar.Text = Conversions.ToString(e.KeyChar);
                    txtBuscar.Focus();
                    txtBuscar.SelectionStart = 1;
                }
            }
            else
            {
                DataGridViewRow unaFila = dgvAyuda.CurrentRow;
                char caracter = e.KeyChar;
                if (caracter >= ' ' && caracter <= '~')
                {
                    colum = Conversions.ToString(Col);
                    Pn_Buscar.Visible = true;
                    txtBuscar.Text = Conversions.ToString(e.KeyChar);
                    txtBuscar.Focus();
                    txtBuscar.SelectionStart = 1;
                }
            }
        }
        private void dgvAyuda_CellDoubleClick(Object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
        {
        }
        public void FILTRAR()
        {
            dgvAyuda.DataSource = null;
            using (SqlConnection cn = new SqlConnection(MdlVariables.StrCon))
            {
                cn.Open();
                using (SqlCommand cmd = new SqlCommand("sp_finLeerDocumentos", cn))
                {
                    cmd.CommandType = CommandType.StoredProcedure;

                    cmd.Parameters.AddWithValue("@rut", TxtRutDesde.Text);
                    cmd.Parameters.AddWithValue("@cuenta", cuentaContable);
                    cmd.Parameters.Add("@fecVen", System.Data.SqlDbType.Date).Value = DtpFecVencimiento.Enabled ? (object)DtpFecVencimiento.Value.Date : DBNull.Value;
                    cmd.Parameters.Add("@fecEmi", System.Data.SqlDbType.Date).Value = dtpFecEmision.Enabled ? (object)dtpFecEmision.Value.Date : DBNull.Value;

                    SqlDataAdapter da = new SqlDataAdapter(cmd);
                    DataTable tabla = new DataTable();
                    da.Fill(tabla);
                    tabla.Columns.Add("Sel.", typeof(bool));
                    tabla.Columns["Sel."].ReadOnly = false;
                    foreach (DataRow r0 in tabla.Rows)
                        r0["Sel."] = false;

                    dgvAyuda.DataSource = tabla;

                }
            }

            FormatGrid();

            Pn_Buscar.Visible = false;
            dgvAyuda.Focus();

        }
        private void txtBuscar_KeyPress(Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)Keys.Return)
            {
                FILTRAR();
                foreach (DataRow r0 in ((DataTable)dgvAyuda.DataSource).Select())
                    if (!r0[Conversions.ToInteger(colum)].ToString().ToUpper().Contains(Strings.Trim(txtBuscar.Text)))
                        r0.Table.Rows.Remove(r0);
                Pn_Buscar.Visible = false;
            }
        }
        private void FormatGrid()
        {
            var with_1 = this.dgvAyuda;
            with_1.AllowUserToAddRows = false;
            with_1.AllowUserToDeleteRows = false;
            with_1.AllowUserToOrderColumns = true;
            with_1.AllowUserToResizeRows = false;
            with_1.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
            with_1.BackColor = Color.White;
            with_1.BackgroundColor = Color.Lavender;
            with_1.BorderStyle = BorderStyle.None;
            with_1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;


            with_1.DisplayedRowCount(true);
            with_1.Dock = DockStyle.Fill;
            with_1.Font = new Font("Tahoma", 8.0F);
            with_1.MultiSelect = false;
            with_1.ReadOnly = false;
            with_1.RowHeadersVisible = false;
            with_1.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
            with_1.RowsDefaultCellStyle.SelectionBackColor = Color.FromArgb(249, 184, 100);
            with_1.RowsDefaultCellStyle.SelectionForeColor = Color.Black;
            with_1.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            with_1.ShowEditingIcon = false;
            with_1 = null;
            foreach (DataGridViewColumn columna in dgvAyuda.Columns)
            {
                columna.Visible = false;
                columna.ReadOnly = true;
            }



            var _with1 = dgvAyuda.Columns["Sel."];
            _with1.Visible = true;
            _with1.ReadOnly = false;
            _with1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            _with1.Visible = true;
            _with1.HeaderText = "Sel.";
            _with1.Width = 30;
            _with1.DisplayIndex = 0;
            _with1 = null;
            if (MdlVariables.panama)
            {
                var identificador = new ClsPanama(MdlVariables.StrCon);
                identificador.Leer();
                var _with2 = dgvAyuda.Columns["rut"];
                _with2.Visible = true;
                _with2.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                _with2.HeaderText = identificador.IdentificadorUnicoEmp;
                _with2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                _with2.DefaultCellStyle.Format = "###,###,###,##0";
                _with2.DisplayIndex = 1;
                _with2 = null;
            }
            else
            {
                var _with2 = dgvAyuda.Columns["rut"];
                _with2.Visible = true;
                _with2.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
                _with2.HeaderText = "Rut";
                _with2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                _with2.DefaultCellStyle.Format = "###,###,###,##0";
                _with2.DisplayIndex = 1;
                _with2 = null;
            }





            var _with3 = dgvAyuda.Columns["nomcte"];
            _with3.Visible = true;
            _with3.Width = 150;
            _with3.HeaderText = "Razón Social";
            _with3.DisplayIndex = 2;
            _with3.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            _with3.FillWeight = 50;
            _with3 = null;
            var _with4 = dgvAyuda.Columns["nomdoc"];
            _with4.Visible = true;
            _with4.MinimumWidth = 30;
            _with4.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            _with4.HeaderText = "Doc.";
            _with4.DisplayIndex = 3;
            _with4 = null;


            var _with5 = dgvAyuda.Columns["numero"];
            _with5.Visible = true;
            _with5.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCellsExceptHeader;
            _with5.MinimumWidth = 40;
            _with5.HeaderText = "N° Doc.";
            _with5.DefaultCellStyle.Format = "d";
            _with5.DisplayIndex = 4;
            _with5 = null;


            var _with6 = dgvAyuda.Columns["fecha_emision"];
            _with6.Visible = true;
            _with6.Width = 70;
            _with6.HeaderText = "F. Emision";
            _with6.DefaultCellStyle.Format = "d";
            _with6.DisplayIndex = 5;
            _with6 = null;
            var _with7 = dgvAyuda.Columns["fechaven"];
            _with7.Visible = true;
            _with7.Width = 70;
            _with7.HeaderText = "F. Vencimiento";
            _with7.DefaultCellStyle.Format = "d";
            _with7.DisplayIndex = 6;
            _with7 = null;

            var _with8 = dgvAyuda.Columns["monto_docto"];
            _with8.MinimumWidth = 70;
            _with8.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCellsExceptHeader;
            _with8.HeaderText = "Saldos";
            _with8.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            if (parametros.PermitirDecimales)
                _with8.DefaultCellStyle.Format = "###,###,###,###.#0";
            else
            {
                _with8.DefaultCellStyle.Format = "###,###,###,##0";

            }
            _with8.DisplayIndex = 7;
            _with8.Visible = true;
            _with8 = null;
        }

        private void dgvAyuda_KeyDown(Object sender, System.Windows.Forms.KeyEventArgs e)
        {
            if (dgvAyuda.RowCount > 0)
            {
                if (e.KeyCode == Keys.Return)
                {
                    DataGridViewRow unaFila = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                    MdlVariables.retornoString = Conversions.ToString(unaFila.Cells["numero"].Value);
                    MdlVariables.retornoString2 = Conversions.ToString(unaFila.Cells["tipo"].Value);
                    MdlVariables.retornoInteger = Conversions.ToLong(unaFila.Cells["rut"].Value);
                    rowpaso = unaFila;
                    this.Tag = unaFila;
                    this.Close();
                }
                else if (e.KeyCode == Keys.Escape)
                    this.Close();
            }
        }
        private void ButtonX5_Click(Object sender, System.EventArgs e)
        {
            Pn_Buscar.Visible = false;
        }
        private void DgvAyuda_CurrentCellDirtyStateChanged(object sender, EventArgs e)
        {
            if (dgvAyuda.IsCurrentCellDirty)
                dgvAyuda.CommitEdit(DataGridViewDataErrorContexts.Commit);
        }

        private void DgvAyuda_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            CalcularTotal();
        }
        private void CalcularTotal()
        {
            double monto = 0;
            foreach (DataGridViewRow r0 in dgvAyuda.Rows)
            {
                if (!Conversions.ToBoolean(r0.Cells["Sel."].Value))
                    continue;

                monto += Conversions.ToDouble(r0.Cells["monto_docto"].Value);
            }
            txtTotal.Text = string.Format("{0:n0}", monto);
        }
        private void btnAgregar_Click(Object sender, System.EventArgs e)
        {
            if (Versioned.IsNumeric(txtTotal.Text) && Conversions.ToDouble(txtTotal.Text) < 0)
            {
                DevComponents.DotNetBar.MessageBoxEx.Show("No se puede(n) agregar documento(s) cuyo monto total sea(n) negativo");
            }
            else
            {
                foreach (DataRow r0 in ((DataTable)dgvAyuda.DataSource).Rows)
                {
                    if (Conversions.ToBoolean(r0["Sel."]))
                        MdlVariables.tDataSource.Rows.Add(r0.ItemArray);
                }
                this.Close();
            }
        }

        private void btnMarcarDesmarcar_Click(object sender, EventArgs e)
        {
            foreach (DataRow dr in ((DataTable)dgvAyuda.DataSource).Rows)
                dr["Sel."] = btnMarcarDesmarcar.Text == "Marcar Todos";
            if (btnMarcarDesmarcar.Text == "Marcar Todos")
                btnMarcarDesmarcar.Text = "Desmarcar Todos";
            else
                btnMarcarDesmarcar.Text = "Marcar Todos";
            CalcularTotal();
        }
        private void ChkFecEmision_CheckedChanged(object sender, EventArgs e)
        {
            dtpFecEmision.Enabled = ChkFecEmision.Checked;
        }

        private void ChkFecVencimiento_CheckedChanged(object sender, EventArgs e)
        {
            DtpFecVencimiento.Enabled = ChkFecVencimiento.Checked;
        }

        private void btnFiltrar_Click(object sender, EventArgs e)
        {
            FILTRAR();
        }
        private void TxtRutDesde_ButtonCustomClick(object sender, EventArgs e)
        {
            MdlVariables.codigocte = Conversions.ToString(0);
            if (MdlVariables.panama)
            {
                ayuClientes ayuCliente = new ayuClientes();
                ayuCliente.ShowDialog();
            }
            else
            {
                AyuClientes ayuCliente = new AyuClientes(MdlVariables.StrCon, Forms.FrmMenuPrincipal.unRegistro.nombrefantasia.ToUpper(), enumTipoBusqueda.Todos, "", null);
                ayuCliente.ShowDialog();
                MdlVariables.codigocte = ayuCliente.Codigo;
            }
            if (Operators.CompareString(MdlVariables.codigocte, "", false) != 0)
            {
                if (Conversions.ToDouble(MdlVariables.codigocte) > 0)
                {
                    TxtRutDesde.Text = MdlVariables.codigocte;
                    TxtRutDesde.Focus();
                    SendKeys.Send("{TAB}");
                }
            }
        }

        private void TxtRutDesde_Leave(object sender, EventArgs e)
        {
            unCliente.rutcte = TxtRutDesde.Text.ToString().Replace(".", "");
            if ((Conversions.ToDouble(TxtRutDesde.Text) > 0.0D))
            {
                if (unCliente.Leer())
                {
                    TxtNomCliDesde.Text = unCliente.nomcte.Trim();
                }
                else
                {
                    TxtNomCliDesde.Text = "";
                    Interaction.MsgBox("Cuenta Corriente no existe", MsgBoxStyle.Critical, "Atención");
                }
            }
            else
                TxtNomCliDesde.Text = "TODOS";
        }

    }
}
