/*
 * Shows a small lookup window that lists banks from the ConBancos table and lets the user pick one
 * by code. Load reads every bank into the grid and styles it. Typing a printable key in the grid
 * opens a search box that starts with that key and remembers which column the cursor was in.
 * Pressing Enter in the box re-queries with a LIKE filter on that column through FILTRAR. Enter or
 * a double-click stores the chosen bank's code in MdlVariables.retornoInteger and closes the form,
 * and F5 reloads the unfiltered list.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    [DesignerGenerated()]
    public class ayuBancos : Form
    {
        /// <summary>
        /// Container handed to Dispose; InitializeComponent never creates it, so Dispose only
        /// reaches the base call.
        /// </summary>
        private IContainer components;
        /// <summary>
        /// Column index where the user began typing, kept as a string so FILTRAR can compare it
        /// with "0" or "1"; it stays null until the first printable key press in the grid.
        /// </summary>
        private string colum;

        public ayuBancos()
        {
            // The data is loaded from the Load event, so the query runs only after
            // InitializeComponent has built and wired the grid.
            Load += ayuBodegas_Load;
            InitializeComponent();
        }
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            dgvAyuda = new DataGridView();
            Pn_Buscar = new Panel();
            txtBuscar = new TextBox();
            ((ISupportInitialize)dgvAyuda).BeginInit();
            Pn_Buscar.SuspendLayout();
            SuspendLayout();
            // 
            // dgvAyuda
            // 
            dgvAyuda.AllowUserToAddRows = false;
            dgvAyuda.AllowUserToDeleteRows = false;
            dgvAyuda.AllowUserToOrderColumns = true;
            dgvAyuda.AllowUserToResizeRows = false;
            dgvAyuda.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dgvAyuda.Dock = DockStyle.Fill;
            dgvAyuda.Location = new Point(0, 0);
            dgvAyuda.MultiSelect = false;
            dgvAyuda.Name = "dgvAyuda";
            dgvAyuda.ReadOnly = true;
            dgvAyuda.RowHeadersVisible = false;
            dgvAyuda.ScrollBars = ScrollBars.Vertical;
            dgvAyuda.SelectionMode = DataGridViewSelectionMode.CellSelect;
            dgvAyuda.ShowEditingIcon = false;
            dgvAyuda.Size = new Size(342, 166);
            dgvAyuda.TabIndex = 0;
            // 
            // Pn_Buscar
            // 
            Pn_Buscar.BorderStyle = BorderStyle.Fixed3D;
            Pn_Buscar.Controls.Add(txtBuscar);
            Pn_Buscar.Location = new Point(61, 12);
            Pn_Buscar.Name = "Pn_Buscar";
            Pn_Buscar.Size = new Size(214, 40);
            Pn_Buscar.TabIndex = 2;
            Pn_Buscar.Visible = false;
        txtBuscar.CharacterCasing = CharacterCasing.Upper;
        txtBuscar.Location = new Point(7, 8);
            txtBuscar.Name = "txtBuscar";
            txtBuscar.Size = new Size(200, 20);
            txtBuscar.TabIndex = 0;
            // 
            // ayuBancos
            // 
            AutoScaleDimensions = new SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(342, 166);
            Controls.Add(Pn_Buscar);
            Controls.Add(dgvAyuda);
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            Name = "ayuBancos";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Listado de Bancos";
            ((ISupportInitialize)dgvAyuda).EndInit();
            Pn_Buscar.ResumeLayout(false);
            Pn_Buscar.PerformLayout();
            ResumeLayout(false);
        }

        /// <summary>
        /// Backing field for dgvAyuda; assign through the property so the event handlers move with
        /// the control.
        /// </summary>
        private DataGridView _dgvAyuda;

        /// <summary>
        /// The setter detaches the four grid handlers from the old control before attaching them to
        /// the new one, so InitializeComponent's assignment is what wires the grid's events.
        /// </summary>
        internal virtual DataGridView dgvAyuda
        {
            get
            {
                return _dgvAyuda;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {

                // Remove old event handlers
                if (_dgvAyuda != null)
                {
                    _dgvAyuda.KeyPress -= dgvAyuda_KeyPress;
                    _dgvAyuda.CellDoubleClick -= dgvAyuda_CellDoubleClick;
                    _dgvAyuda.KeyDown -= dgvAyuda_KeyDown;
                    _dgvAyuda.CellContentClick -= dgvAyuda_CellContentClick;
                }

                _dgvAyuda = value;

                // Add new event handlers
                if (_dgvAyuda != null)
                {
                    _dgvAyuda.KeyPress += dgvAyuda_KeyPress;
                    _dgvAyuda.CellDoubleClick += dgvAyuda_CellDoubleClick;
                    _dgvAyuda.KeyDown += dgvAyuda_KeyDown;
                    _dgvAyuda.CellContentClick += dgvAyuda_CellContentClick;
                }
            }
        }

        private Panel _Pn_Buscar;

        /// <summary>
        /// Holds the search panel, which starts hidden and is shown by dgvAyuda_KeyPress.
        /// </summary>
        internal virtual Panel Pn_Buscar
        {
            get
            {
                return _Pn_Buscar;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Pn_Buscar = value;
            }
        }

        private TextBox _txtBuscar;

        /// <summary>
        /// Like dgvAyuda, the setter moves the KeyPress handler so Enter in the search box reaches
        /// FILTRAR.
        /// </summary>
        internal virtual TextBox txtBuscar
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

        /// <summary>
        /// Columns are looked up by the names in the SELECT, so this must run after DataSource is
        /// set; before that the lookups return null.
        /// </summary>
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
            withBlock.DisplayedRowCount(true);
            withBlock.Dock = DockStyle.Fill;
            withBlock.Font = new Font("Tahoma", 8.0f);
            withBlock.MultiSelect = false;
            withBlock.ReadOnly = true;
            withBlock.RowHeadersVisible = false;
            withBlock.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
            withBlock.SelectionMode = DataGridViewSelectionMode.CellSelect;
            withBlock.ShowEditingIcon = false;
            {
                var withBlock1 = dgvAyuda.Columns["idbanco"];
                withBlock1.Width = 70;
                withBlock1.HeaderText = "Código";
            }
            {
                var withBlock2 = dgvAyuda.Columns["nombre"];
                withBlock2.Width = 210;
                withBlock2.HeaderText = "Nombre";
                // Fill makes the name column take any width left over after the 70-pixel code
                // column.
                withBlock2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            }
        }

        private void ayuBodegas_Load(object sender, EventArgs e)
        {

            var objcon = new ClsConexion();
            // Runs before MdlVariables.StrCon is read for the connection.
            objcon.BDD_("Contabilidad");
            string lsql;
            SqlConnection cnn = new SqlConnection(MdlVariables.StrCon);
            SqlCommand cmd;
            SqlDataAdapter da;
            DataSet ds;
            try
            {
                cnn.Open();
                lsql = "SELECT idbanco, nombre FROM ConBancos";
                cmd = new SqlCommand(lsql, cnn);
                da = new SqlDataAdapter();
                da.SelectCommand = cmd;
                ds = new DataSet();
                da.Fill(ds);
                // The single SELECT yields one table, which is bound directly.
                dgvAyuda.DataSource = ds.Tables[0];
                FormatGrid();
                cnn.Close();
            }
            catch (Exception ex)
            {
                var ex2 = ex;
                Interaction.MsgBox(ex2.Message);
            }
        }

        private void dgvAyuda_KeyPress(object sender, KeyPressEventArgs e)
        {
            DataGridViewRow row = dgvAyuda.CurrentRow;
            if (dgvAyuda.CurrentCell == null)
                return;
            int col = dgvAyuda.CurrentCell.ColumnIndex;
            // Only printable ASCII characters, from space to tilde, open the search; Enter, Escape
            // and other control keys fall through to dgvAyuda_KeyDown.
            if (e.KeyChar >= ' ' && e.KeyChar <= '~')
            {
                colum = Conversions.ToString(col);
                Pn_Buscar.Visible = true;
                txtBuscar.Text = e.KeyChar.ToString();
                txtBuscar.Focus();
                // The typed character seeds the search text and the caret goes after it, so later
                // keys append instead of replacing it.
                txtBuscar.SelectionStart = 1;
            }
        }

        private void dgvAyuda_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            // Uses the current row rather than the clicked cell's row index; column 0 holds
            // idbanco from the SELECT.
            DataGridViewRow row = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
            MdlVariables.retornoInteger = Conversions.ToLong(row.Cells[0].Value);
            Close();
        }

        /// <summary>
        /// Rebuilds the bank list, adding a LIKE filter on the column saved in colum when the
        /// search text isn't blank, then hides the panel and returns focus to the grid.
        /// </summary>
        public void FILTRAR()
        {
            string lsql;
            SqlConnection cnn = new SqlConnection(MdlVariables.StrCon);
            SqlCommand cmd;
            SqlDataAdapter da;
            DataSet ds;
            lsql = "";
            var objcon = new ClsConexion();
            try
            {
                cnn.Open();
                lsql = "SELECT idbanco, nombre FROM ConBancos";
                // Binary comparison against an empty string: only whitespace-only or empty text
                // skips the filter.
                if (Operators.CompareString(Strings.Trim(txtBuscar.Text), "", false) != 0)
                {
                    string colu = colum;

                    // Index "0" filters by idbanco and "1" by nombre; any other value leaves the
                    // query unfiltered.
                    bool cps = Operators.CompareString(colu, Conversions.ToString(0), false) == 0;
                    if(cps)
                        lsql += " WHERE idbanco LIKE @buscar";
                    else 
                    { 
                        cps = Operators.CompareString(colu, Conversions.ToString(1), false) == 0;
                        if (cps)
                            lsql += " WHERE nombre LIKE @buscar";
                    }   
                }
                cmd = new SqlCommand(lsql, cnn);
                // The parameter is added even when no WHERE uses it; for example, text " ban "
                // becomes "%ban%" and matches any name containing it.
                cmd.Parameters.AddWithValue("@buscar", "%" + Strings.Trim(txtBuscar.Text) + "%");
                da = new SqlDataAdapter();
                da.SelectCommand = cmd;
                ds = new DataSet();
                da.Fill(ds);
                dgvAyuda.DataSource = ds.Tables[0];
                // Binding new data can regenerate the columns, so the widths and headers are set
                // again.
                FormatGrid();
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

        private void txtBuscar_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Only Enter runs the search; other keys type into the box.
            if (e.KeyChar == '\r')
            {
                FILTRAR();
                Pn_Buscar.Visible = false;
            }
        }

        private void dgvAyuda_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter picks the current row; Escape closes without picking it. With no current row,
            // nothing happens and the form stays open.
            if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape)
            {
                if (!Information.IsNothing(dgvAyuda.CurrentRow))
                {
                    DataGridViewRow row = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                    if (e.KeyCode == Keys.Return)
                        MdlVariables.retornoInteger = Conversions.ToLong(row.Cells[0].Value);
                    Close();
                }
            }
            // F5 empties the search text, so FILTRAR adds no WHERE and every bank is listed again.
            if (e.KeyCode == Keys.F5)
            {
                txtBuscar.Text = "";
                FILTRAR();
            }
        }

        private void dgvAyuda_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
        }
    }
}
