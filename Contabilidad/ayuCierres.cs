/*
 * Shows a lookup window listing cash register closings dated within the caller's FecInicio to
 * FecTermino range, joined with the register's description. Load runs FILTRAR with an empty search
 * and then FormatGrid, which hides all columns except closing number, register and closing date. A
 * printable key in the grid opens a search box and records the current column; Enter there re-runs
 * FILTRAR with a LIKE filter on the closing number or the register. Enter or a double-click stores
 * the chosen closing number in MdlVariables.retornoInteger and closes the form, while Escape
 * closes without setting it.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public class ayuCierres : Office2007Form
    {
        // Fechas para filtrar cierres de caja
        public DateTime FecInicio;
        /// <summary>
        /// Last day to include; FILTRAR keeps only its date part. Both dates are read when Load
        /// calls FILTRAR, so set them before showing the form.
        /// </summary>
        public DateTime FecTermino;
        private DataGridView _dgvAyuda;
        /// <summary>
        /// Detaches the three grid handlers from any previous grid before attaching them to the new
        /// one; InitializeComponentManual's assignment is what wires them.
        /// </summary>
        private DataGridView dgvAyuda
        {
            get => _dgvAyuda;

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Remove old event handlers
                if (_dgvAyuda != null)
                {
                    _dgvAyuda.KeyPress -= dgvAyuda_KeyPress;
                    _dgvAyuda.CellDoubleClick -= dgvAyuda_CellDoubleClick;
                    _dgvAyuda.KeyDown -= dgvAyuda_KeyDown;
                }

                _dgvAyuda = value;

                // Add new event handlers
                if (_dgvAyuda != null)
                {
                    _dgvAyuda.KeyPress += dgvAyuda_KeyPress;
                    _dgvAyuda.CellDoubleClick += dgvAyuda_CellDoubleClick;
                    _dgvAyuda.KeyDown += dgvAyuda_KeyDown;
                }
            }
        }

        private TextBox _txtBuscar;

        /// <summary>
        /// Same pattern as dgvAyuda, moving the KeyPress handler that sends Enter to FILTRAR.
        /// </summary>
        private TextBox txtBuscar
        {
            get
            {
                return _txtBuscar;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Remove old event handlers
                if (_txtBuscar != null)
                {
                    _txtBuscar.KeyPress -= txtBuscar_KeyPress;
                }

                _txtBuscar = value;

                // Add new event handlers
                if (_txtBuscar != null)
                {
                    _txtBuscar.KeyPress += txtBuscar_KeyPress;
                }
            }
        }
        
        public ayuCierres()
        {
            // The query runs in Load, after InitializeComponentManual has built the controls, so
            // FecInicio and FecTermino can still be set between construction and showing.
            this.Load += ayuCierres_Load;
            InitializeComponentManual();
        }

            // Agregado manual de los controles
            private void InitializeComponentManual()
            {
                // txtBuscar and dgvAyuda are assigned through their properties, which wires their
                // events; Pn_Buscar is a plain field with no handlers.
                txtBuscar = new TextBox();
                Pn_Buscar = new Panel();
                dgvAyuda = new DataGridView();
                
                Pn_Buscar.BorderStyle = BorderStyle.Fixed3D;
                Pn_Buscar.Controls.Add(txtBuscar);
                Pn_Buscar.Location = new Point(66, 12);
                Pn_Buscar.Size = new Size(214, 40);
                // The search panel stays hidden until a printable key is typed in the grid.
                Pn_Buscar.Visible = false;

                txtBuscar.CharacterCasing = CharacterCasing.Upper;
                txtBuscar.Location = new Point(7, 8);
                txtBuscar.Size = new Size(200, 20);
                txtBuscar.TabIndex = 0;

                dgvAyuda.AllowUserToAddRows = false;
                dgvAyuda.AllowUserToDeleteRows = false;
                dgvAyuda.AllowUserToOrderColumns = true;
                dgvAyuda.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
                dgvAyuda.Dock = DockStyle.Fill;
                dgvAyuda.Location = new Point(0, 0);
                dgvAyuda.ReadOnly = true;
                dgvAyuda.Size = new Size(500, 300);
                dgvAyuda.TabIndex = 4;

                ClientSize = new Size(500, 300);
                Text = "Listado de Cierres de Caja";
                // The panel is added before the docked grid, so it sits in front of it when made
                // visible.
                Controls.Add(Pn_Buscar);
                Controls.Add(dgvAyuda);
                StartPosition = FormStartPosition.CenterParent;
            }               
        private void ayuCierres_Load(object sender, EventArgs e)
        {
            Text = "Listado de Cierres de Caja";
            try
            {
                txtBuscar.Text = "";
                FILTRAR();
                // FormatGrid looks columns up by name, so it needs the columns that FILTRAR's
                // binding creates.
                FormatGrid();
            }
            catch (Exception ex)
            {
                var ex2 = ex;
                Interaction.MsgBox(ex2.Message);
            }
        }

        private void FormatGrid()
        {
            var withBlock = dgvAyuda;
            withBlock.AllowUserToAddRows = false;
            withBlock.AllowUserToDeleteRows = false;
            withBlock.AllowUserToOrderColumns = true;
            withBlock.AllowUserToResizeRows = false;
            withBlock.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
            withBlock.BackColor = Color.White;
            withBlock.BackgroundColor = Color.Lavender;
            withBlock.BorderStyle = BorderStyle.None;
            withBlock.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            withBlock.Font = new Font("Tahoma", 8f);
            withBlock.MultiSelect = false;
            withBlock.ReadOnly = true;
            withBlock.RowHeadersVisible = false;
            withBlock.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
            withBlock.SelectionMode = DataGridViewSelectionMode.CellSelect;
            withBlock.ShowEditingIcon = false;
            // Every column is hidden first and only the three below are shown again.
            foreach (DataGridViewColumn c in withBlock.Columns)
                c.Visible = false;  // Todas están ocultas por defecto y se habilitan en código

            {
                var withBlock1 = dgvAyuda.Columns["idCierre"];
                withBlock1.Width = 70;
                // Chr(176) is the degree sign, giving a header such as "N° Cierre".
                withBlock1.HeaderText = "N" + Conversions.ToString(Strings.Chr(176) + " Cierre");
                withBlock1.Visible = true;
            }
            {
                var withBlock2 = dgvAyuda.Columns["descripcion"];
                withBlock2.Width = 150;
                withBlock2.HeaderText = "Caja";
                withBlock2.Visible = true;
            }
            {
                var withBlock3 = dgvAyuda.Columns["fechacierre"];
                withBlock3.HeaderText = "Fecha Cierre";
                withBlock3.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                withBlock3.Visible = true;
            }
        }
        
        /// <summary>
        /// Builds the closings query for the date range, optionally narrowed by the search text,
        /// then binds the result, hides the search panel and focuses the grid.
        /// </summary>
        public void FILTRAR()
        {
            string strSql;
            SqlConnection cnn = new SqlConnection(MdlVariables.StrCon);
            try
            {
                cnn.Open();
                // DISTINCT collapses repeated rows to one per closing number, register and closing
                // date.
                strSql = "SELECT DISTINCT MCE.correlativocierre AS idCierre, C.descripcion, MCE.fechacierre";
                strSql = strSql + " FROM pvtMovCajaEnc MCE";
                strSql = strSql + " INNER JOIN pvtCajas C ON C.codigo = MCE.caja";
                strSql = strSql + " WHERE MCE.estado = 1";
                // Only rows with both tipocomprobante and numerocomprobante equal to 0 are listed.
                strSql = strSql + " AND (MCE.tipocomprobante = 0 AND MCE.numerocomprobante = 0)";
                strSql = strSql + " AND MCE.fechacierre >= @fecinicio AND MCE.fechacierre < @fectermino";
                if (Strings.Trim(txtBuscar.Text) != "")
                {
                    // Column 0 searches the closing number and column 1 the register description;
                    // any other column, such as the date, adds no filter, so the whole date range
                    // is listed.
                    switch (colum)
                    {
                        case 0:
                            {
                                // The number is cast to text so LIKE can match digits anywhere;
                                // for example, "12" matches closings 12, 112 and 1203.
                                strSql = strSql + " AND CAST(MCE.correlativocierre AS VARCHAR) LIKE @buscar";
                                break;
                            }

                        case 1:
                            {
                                strSql = strSql + " AND C.descripcion LIKE @buscar";
                                break;
                            }
                    }
                }

                // Sorting by date and then closing number lists the closings in time order.
                strSql = strSql + " ORDER BY MCE.fechacierre, MCE.correlativocierre";
    
                var da = new SqlDataAdapter(strSql, cnn);
                da.SelectCommand.Parameters.Add("@fecinicio", SqlDbType.Date).Value = FecInicio.Date;
                // The end date is moved one day later and left out of the range, so closings at any
                // time of the end day are listed. For example, a range of 1 to 5 matches closings
                // dated 1 through 5, whatever their time, and none dated 6.
                da.SelectCommand.Parameters.Add("@fectermino", SqlDbType.Date).Value = FecTermino.AddDays(1d).Date;
                // The search parameter is always added, even when no LIKE clause refers to it.
                da.SelectCommand.Parameters.AddWithValue("@buscar", "%" + Strings.Trim(txtBuscar.Text) + "%");
                var ds = new DataSet();

                da.Fill(ds);
                dgvAyuda.DataSource = ds.Tables[0];
                Pn_Buscar.Visible = false;
                dgvAyuda.Focus();
                cnn.Close();
            }
            catch (Exception ex)
            {
                var ex2 = ex;
                Interaction.MsgBox(ex2.Message);
            }
        }
        /// <summary>
        /// Column index for the search, defaulting to 0 so a search with no recorded column matches
        /// the closing number.
        /// </summary>
        private int colum;
        private void dgvAyuda_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Without a current cell, the previously recorded column is kept.
            int col = dgvAyuda.CurrentCell != null ? dgvAyuda.CurrentCell.ColumnIndex : colum;
            if (e.KeyChar >= ' ' && e.KeyChar <= '~')
            {
                colum = col;
                Pn_Buscar.Visible = true;
                txtBuscar.Text = e.KeyChar.ToString();
                txtBuscar.Focus();
                txtBuscar.SelectionStart = 1;
            }
        }

        /// <summary>
        /// Reads idCierre by name, so it works even if the user reorders the columns.
        /// </summary>
        private void dgvAyuda_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            {
                var withBlock = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                MdlVariables.retornoInteger = Conversions.ToLong(withBlock.Cells["idCierre"].Value);
                Close();
            }
        }

        private System.Windows.Forms.Panel Pn_Buscar;

        private void dgvAyuda_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter selects the current row and Escape closes selecting nothing; while there is no
            // current row neither closes and nothing is returned.
            if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape)
            {
                if (dgvAyuda.CurrentRow != null)
                {
                    var withBlock = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                    if (e.KeyCode == Keys.Return)
                        MdlVariables.retornoInteger = Conversions.ToLong(withBlock.Cells["idCierre"].Value);
                    Close();
                }
            }
        }

        /// <summary>
        /// Enter runs the search; any other key just edits the text.
        /// </summary>
        private void txtBuscar_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
            {
                FILTRAR();
                Pn_Buscar.Visible = false;
            }
        }
    }
}
