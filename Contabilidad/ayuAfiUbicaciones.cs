/*
 * A lookup form lists locations from afiUbicaciones joined to their branch name and lets the user
 * filter the list by typing. The chosen row's first cell goes back through
 * MdlVariables.retornoInteger before the form closes. FILTRAR builds the query, fills the grid and
 * calls FormatGrid. It runs on load and again whenever Enter is pressed in the search box. Callers
 * set movimiento, movimientoBaja and activo before the form loads; with movimiento true, only
 * locations holding available stock are listed.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class ayuAfiUbicaciones : DevComponents.DotNetBar.Office2007Form
    {
        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.TextBox txtBuscar;
        internal System.Windows.Forms.Panel Pn_Buscar;
        internal System.Windows.Forms.DataGridView dgvAyuda;

        /// <summary>
        /// The grid column index, as a string, that was current when the user started typing.
        /// FILTRAR compares it with "0", "1", "8" and "9" to choose the column the LIKE filter
        /// applies to.
        /// </summary>
        private string colum;
        public bool movimiento;
        public bool movimientoBaja;
        /// <summary>
        /// Used only when movimiento is true: a nonzero value limits stock rows to that asset id,
        /// and 0 applies no limit.
        /// </summary>
        public int activo;

        public ayuAfiUbicaciones()
        {
            // The handler attached here is the one that runs on Load, despite its name. The fields
            // are given defaults so that callers can override them after construction but before
            // the form is shown.
            Load += ayuAfiBienes_Load;
            movimiento = false;
            movimientoBaja = false;
            activo = 0;
            InitializeComponent();
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.txtBuscar = new System.Windows.Forms.TextBox();
            this.Pn_Buscar = new System.Windows.Forms.Panel();
            this.dgvAyuda = new System.Windows.Forms.DataGridView();
            this.Pn_Buscar.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvAyuda)).BeginInit();
            this.SuspendLayout();
            //
            // txtBuscar
            //
            this.txtBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtBuscar.Location = new System.Drawing.Point(7, 8);
            this.txtBuscar.Name = "txtBuscar";
            this.txtBuscar.Size = new System.Drawing.Size(200, 20);
            this.txtBuscar.TabIndex = 0;
            this.txtBuscar.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtBuscar_KeyPress);
            //
            // Pn_Buscar
            //
            this.Pn_Buscar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Pn_Buscar.Controls.Add(this.txtBuscar);
            this.Pn_Buscar.Location = new System.Drawing.Point(66, 12);
            this.Pn_Buscar.Name = "Pn_Buscar";
            this.Pn_Buscar.Size = new System.Drawing.Size(214, 40);
            this.Pn_Buscar.TabIndex = 5;
            this.Pn_Buscar.Visible = false;
            //
            // dgvAyuda
            //
            this.dgvAyuda.AllowUserToAddRows = false;
            this.dgvAyuda.AllowUserToDeleteRows = false;
            this.dgvAyuda.AllowUserToOrderColumns = true;
            this.dgvAyuda.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvAyuda.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dgvAyuda.Location = new System.Drawing.Point(0, 0);
            this.dgvAyuda.Name = "dgvAyuda";
            this.dgvAyuda.ReadOnly = true;
            this.dgvAyuda.Size = new System.Drawing.Size(486, 194);
            this.dgvAyuda.TabIndex = 4;
            this.dgvAyuda.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.dgvAyuda_KeyPress);
            this.dgvAyuda.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvAyuda_CellDoubleClick);
            this.dgvAyuda.KeyDown += new System.Windows.Forms.KeyEventHandler(this.dgvAyuda_KeyDown);
            //
            // ayuAfiUbicaciones
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(486, 194);
            this.Controls.Add(this.Pn_Buscar);
            this.Controls.Add(this.dgvAyuda);
            this.DoubleBuffered = true;
            this.EnableGlass = false;
            this.FlattenMDIBorder = false;
            this.MaximumSize = new System.Drawing.Size(502, 233);
            this.MinimumSize = new System.Drawing.Size(502, 233);
            this.Name = "ayuAfiUbicaciones";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Listado Ubicaciones";
            this.Pn_Buscar.ResumeLayout(false);
            this.Pn_Buscar.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvAyuda)).EndInit();
            this.ResumeLayout(false);
        }

        #region "Métodos"

        /// <summary>
        /// Restyles the grid, hides every column, then shows three columns by name. If the query
        /// result lacks id, nombre or sucursalDesc, the name lookup yields no column and setting
        /// its properties throws.
        /// </summary>
        void FormatGrid()
        {
            var _with1 = dgvAyuda;
            _with1.AllowUserToAddRows = false;
            _with1.AllowUserToDeleteRows = false;
            _with1.AllowUserToOrderColumns = true;
            _with1.AllowUserToResizeRows = false;
            _with1.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.Beige;
            _with1.BackColor = System.Drawing.Color.White;
            _with1.BackgroundColor = System.Drawing.Color.Lavender;
            _with1.BorderStyle = BorderStyle.None;
            _with1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            _with1.DisplayedRowCount(true);
            _with1.Dock = DockStyle.Fill;
            _with1.Font = new System.Drawing.Font("Tahoma", 8);
            _with1.MultiSelect = false;
            _with1.ReadOnly = true;
            _with1.RowHeadersVisible = false;
            _with1.RowsDefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue;
            _with1.SelectionMode = DataGridViewSelectionMode.CellSelect;
            _with1.ShowEditingIcon = false;

            foreach (DataGridViewColumn _columns in dgvAyuda.Columns)
                _columns.Visible = false;
            _with1 = null;

            // Only nombre fills leftover width; id and sucursalDesc keep fixed widths of 70 and
            // 120.
            var _with2 = dgvAyuda.Columns["id"]; _with2.Width = 70; _with2.HeaderText = "ID Ubicacion"; _with2.Visible = true; _with2 = null;
            var _with3 = dgvAyuda.Columns["nombre"]; _with3.Width = 200; _with3.HeaderText = "Nombre"; _with3.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill; _with3.Visible = true; _with3 = null;
            var _with4 = dgvAyuda.Columns["sucursalDesc"]; _with4.Width = 120; _with4.HeaderText = "Sucursal"; _with4.Visible = true; _with4 = null;
        }

        #endregion

        #region "Eventos"

        private void ayuAfiBienes_Load(System.Object sender, System.EventArgs e)
        {
            // The search text is cleared first so the first FILTRAR call adds no filter and lists
            // every row.
            Text = "Listado de Ubicaciones";
            try
            {
                txtBuscar.Text = "";
                FILTRAR();

                FormatGrid();
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.Message);
            }
        }

        private void dgvAyuda_KeyPress(object sender, KeyPressEventArgs e)
        {
            DataGridViewRow _Row = dgvAyuda.CurrentRow;
            int _colAct = dgvAyuda.CurrentCell == null ? 0 : dgvAyuda.CurrentCell.ColumnIndex;
            switch (e.KeyChar)
            {
                // Only printable ASCII from space to tilde opens the search panel; every other key
                // is ignored here.
                case var @case when @case >= ' ' && @case <= '~':
                    {
                        colum = _colAct.ToString();
                        Pn_Buscar.Visible = true;
                        // The typed character seeds the search box and the caret goes after it, so
                        // the next keystroke appends rather than replaces.
                        txtBuscar.Text = e.KeyChar.ToString();
                        txtBuscar.Focus();
                        txtBuscar.SelectionStart = 1;
                        break;
                    }
            }
        }

        private void dgvAyuda_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (dgvAyuda.CurrentRow == null)
                return;
            DataGridViewRow _R = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
            // The first cell of the current row is converted to long and left in the shared
            // variable for the form that opened this lookup.
            MdlVariables.retornoInteger = Conversions.ToLong(_R.Cells[0].Value);
            Close();
        }

        public void FILTRAR()
        {
            var _cnx = new ClsConexion();
            string consulta;
            var _cn = new SqlConnection(MdlVariables.StrCon);
            try
            {
                _cn.Open();

                if (!movimiento)
                {
                    // Without movimiento, every location is listed, optionally narrowed by a WHERE
                    // clause.
                    consulta = @"SELECT U.*, S.nomsuc AS sucursalDesc FROM afiUbicaciones U JOIN priSucursales S ON U.sucursal = S.codsuc";
                    if (Strings.Trim(txtBuscar.Text) != "")
                    {
                        var _with1 = colum;
                        // Column index 0 filters on id, 1 on nombre and 8 on sucursal. Any other
                        // index adds no clause, so typed text is ignored and all rows come back.
                        if (Operators.CompareString(_with1, 0.ToString(), false) == 0)
                            consulta = consulta + " WHERE id LIKE @buscar";
                        else if (Operators.CompareString(_with1, 1.ToString(), false) == 0)
                            consulta = consulta + " WHERE nombre LIKE @buscar";
                        else if (Operators.CompareString(_with1, 8.ToString(), false) == 0)
                            consulta = consulta + " WHERE sucursal LIKE @buscar";
                    }
                }
                else
                {
                    //Carga en venta de activos con stock mayor a cero.
                    if (movimientoBaja)
                        consulta = @"SELECT DISTINCT U.*, S.nomsuc AS sucursalDesc FROM afiUbicaciones U JOIN priSucursales S ON U.sucursal = S.codsuc INNER JOIN afiStock ST ON ST.ubicacion = U.id WHERE ST.cantidadDisponible > 0 AND U.id <> 999";
                    else
                        consulta = @"SELECT DISTINCT U.*, S.nomsuc AS sucursalDesc FROM afiUbicaciones U JOIN priSucursales S ON U.sucursal = S.codsuc INNER JOIN afiStock ST ON ST.ubicacion = U.id WHERE ST.cantidadDisponible > 0 ";

                    // activo is an int, so only digits are inserted into the query text.
                    if (activo != 0)
                        consulta += string.Format(" AND ST.idActivo = {0}", activo);

                    // Here the filter is appended with AND because the stock query already has a
                    // WHERE clause. Only this branch also maps column index 9 to departamento.
                    if (Strings.Trim(txtBuscar.Text) != "")
                    {
                        var _with2 = colum;
                        if (Operators.CompareString(_with2, 0.ToString(), false) == 0)
                            consulta = consulta + " AND id LIKE @buscar";
                        else if (Operators.CompareString(_with2, 1.ToString(), false) == 0)
                            consulta = consulta + " AND nombre LIKE @buscar";
                        else if (Operators.CompareString(_with2, 8.ToString(), false) == 0)
                            consulta = consulta + " AND sucursal LIKE @buscar";
                        else if (Operators.CompareString(_with2, 9.ToString(), false) == 0)
                            consulta = consulta + " AND departamento LIKE @buscar";
                    }
                }

                // ORDER BY is appended last so that it follows any WHERE or AND clause added
                // above.
                consulta += " ORDER BY id";

                var _cmd = new SqlCommand(consulta, _cn);
                // The parameter is always added, even when no clause uses it. The trimmed text is
                // wrapped in percent signs, so "AB" becomes "%AB%" and matches anywhere in the
                // value.
                _cmd.Parameters.AddWithValue("@buscar", "%" + Strings.Trim(txtBuscar.Text) + "%");
                var _da = new SqlDataAdapter();
                _da.SelectCommand = _cmd;
                var _ds = new DataSet();
                _da.Fill(_ds);
                // The grid binds to the first table the adapter filled; columns follow the query's
                // column order, which the stored colum indexes refer to.
                dgvAyuda.DataSource = _ds.Tables[0];
                FormatGrid();
                Pn_Buscar.Visible = false;
                dgvAyuda.Focus();
                _cn.Close();
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.Message);
            }
        }

        private void txtBuscar_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Enter reruns the query with the current text and column; other keys just edit the
            // search text.
            if (e.KeyChar == '\r')
            {
                FILTRAR();
                Pn_Buscar.Visible = false;
            }
        }

        private void dgvAyuda_KeyDown(object sender, KeyEventArgs e)
        {
            // Return returns the current row's first cell and closes the form; Escape closes it returning nothing.
            if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape)
            {
                // If Escape is pressed, or no row is current, retornoInteger keeps whatever value
                // it held before.
                if (e.KeyCode == Keys.Return && dgvAyuda.CurrentRow != null)
                {
                    DataGridViewRow _R = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                    MdlVariables.retornoInteger = Conversions.ToLong(_R.Cells[0].Value);
                }
                Close();
            }
        }

        #endregion
    }
}
