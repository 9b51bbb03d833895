/*
 * Lists the rows of the afiEstados table in a read-only grid for the user to pick from, and stores
 * the first cell of the picked row in MdlVariables.retornoInteger before closing. On load FILTRAR
 * runs with an empty search to query, bind and format the grid. A printable key typed in the grid
 * opens a search box seeded with that key, and the colum field remembers which column to filter.
 * Enter in the box reruns FILTRAR with a LIKE filter on that column. Double-click or Enter in the
 * grid picks a row and closes the form, while Escape closes without picking.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.Editors;
using DevComponents.Editors.DateTimeAdv;
using DevComponents.Tree;
using DevComponents.DotNetBar.SuperGrid.Style;
using DevComponents.DotNetBar.SuperGrid;
using DevComponents.Editors.Enumeration;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated]
    public class ayuAfiEstados : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// Only Load is subscribed here; the grid and text box handlers are hooked up by the
        /// property setters when InitializeComponent assigns the controls.
        /// </summary>
        public ayuAfiEstados()
        {
            this.Load += ayuAfiBienes_Load;
            InitializeComponent();
        }
        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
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
            this.dgvAyuda.Size = new System.Drawing.Size(346, 177);
            this.dgvAyuda.TabIndex = 4;
            // 
            // ayuAfiEstados
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(346, 177);
            this.Controls.Add(this.Pn_Buscar);
            this.Controls.Add(this.dgvAyuda);
            this.DoubleBuffered = true;
            this.EnableGlass = false;
            this.FlattenMDIBorder = false;
            this.Name = "ayuAfiEstados";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Listado de Estados";
            this.Pn_Buscar.ResumeLayout(false);
            this.Pn_Buscar.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvAyuda)).EndInit();
            this.ResumeLayout(false);
        }

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.TextBox _txtBuscar;

        /// <summary>
        /// Swapping the text box unhooks KeyPress from the old control before hooking it to the new
        /// one, so the handler never stays on a replaced control.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox txtBuscar
        {
            get
            {
                return _txtBuscar;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler __txtBuscar_KeyPress = txtBuscar_KeyPress;
                if (_txtBuscar != null)
                {
                    _txtBuscar.KeyPress -= __txtBuscar_KeyPress;
                }

                _txtBuscar = value;
                if (_txtBuscar != null)
                {
                    _txtBuscar.KeyPress += __txtBuscar_KeyPress;
                }
            }
        }
        private System.Windows.Forms.Panel _Pn_Buscar;

        internal virtual System.Windows.Forms.Panel Pn_Buscar
        {
            get
            {
                return _Pn_Buscar;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Pn_Buscar = value;
            }
        }
        private System.Windows.Forms.DataGridView _dgvAyuda;

        /// <summary>
        /// The grid's KeyPress, CellDoubleClick and KeyDown handlers follow the control the same
        /// way, and become active as soon as InitializeComponent assigns the grid.
        /// </summary>
        internal virtual System.Windows.Forms.DataGridView dgvAyuda
        {
            get
            {
                return _dgvAyuda;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler __dgvAyuda_KeyPress = dgvAyuda_KeyPress;
                System.Windows.Forms.DataGridViewCellEventHandler __dgvAyuda_CellDoubleClick = dgvAyuda_CellDoubleClick;
                System.Windows.Forms.KeyEventHandler __dgvAyuda_KeyDown = dgvAyuda_KeyDown;
                if (_dgvAyuda != null)
                {
                    _dgvAyuda.KeyPress -= __dgvAyuda_KeyPress;
                    _dgvAyuda.CellDoubleClick -= __dgvAyuda_CellDoubleClick;
                    _dgvAyuda.KeyDown -= __dgvAyuda_KeyDown;
                }

                _dgvAyuda = value;
                if (_dgvAyuda != null)
                {
                    _dgvAyuda.KeyPress += __dgvAyuda_KeyPress;
                    _dgvAyuda.CellDoubleClick += __dgvAyuda_CellDoubleClick;
                    _dgvAyuda.KeyDown += __dgvAyuda_KeyDown;
                }
            }
        }
        #region "Formatos del grid"

        /// <summary>
        /// Styles the grid, hides all columns, then shows only id and nombre by name. It has to run
        /// after binding, since the columns come from the DataSource. A missing name makes the
        /// Columns indexer return null and the next line throw, which the callers' catch blocks
        /// turn into a message box.
        /// </summary>
        private void FormatGrid()
        {
            //Con DataGrid
            {
                var withBlock = dgvAyuda;

                withBlock.AllowUserToAddRows = false;
                withBlock.AllowUserToDeleteRows = false;
                withBlock.AllowUserToOrderColumns = true;
                withBlock.AllowUserToResizeRows = false;
                withBlock.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
                withBlock.BackColor = Color.White;
                withBlock.BackgroundColor = Color.Lavender;
                withBlock.BorderStyle = System.Windows.Forms.BorderStyle.None;
                withBlock.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
                withBlock.DisplayedRowCount(true);
                withBlock.Dock = DockStyle.Fill;
                withBlock.Font = new Font("Tahoma", 8);
                withBlock.MultiSelect = false;
                withBlock.ReadOnly = true;
                withBlock.RowHeadersVisible = false;
                withBlock.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
                withBlock.SelectionMode = DataGridViewSelectionMode.CellSelect;
                withBlock.ShowEditingIcon = false;

                // Every column from SELECT * starts hidden, so only the two made visible below
                // appear.
                foreach (DataGridViewColumn col in withBlock.Columns)
                {
                    col.Visible = false;
                }
            }

            {
                var withBlock1 = dgvAyuda.Columns["id"];
                withBlock1.Width = 70;
                withBlock1.HeaderText = "ID Estado";

                withBlock1.Visible = true;
            }

            {
                var withBlock1 = dgvAyuda.Columns["nombre"];
                withBlock1.Width = 200;
                withBlock1.HeaderText = "Nombre";
                // Fill makes the name column absorb the width left after the ID column.
                withBlock1.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                withBlock1.Visible = true;
            }

        }
        #endregion

        /// <summary>
        /// The empty search text makes FILTRAR load all rows without a WHERE clause; FormatGrid is
        /// then applied once more after FILTRAR's own call.
        /// </summary>
        private void ayuAfiBienes_Load(System.Object sender, System.EventArgs e)
        {
            this.Text = "Listado de Estados";
            try
            {
                txtBuscar.Text = "";
                FILTRAR();
                FormatGrid();
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
            }
        }

        /// <summary>
        /// Unlike a hard stop on a missing cell, a printable key here always opens the search
        /// panel, even when the grid has no current cell.
        /// </summary>
        private void dgvAyuda_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            DataGridViewRow drow = dgvAyuda.CurrentRow;
            // With no current cell Columna becomes -1 and the check below leaves colum unchanged,
            // so the search reuses the previous column, or none if colum is still null.
            int Columna = dgvAyuda.CurrentCell == null ? -1 : dgvAyuda.CurrentCell.ColumnIndex;
            char keyAscii = e.KeyChar;
            // Only printable ASCII from 32 (space) to 126 (tilde) starts a search; control
            // characters like Enter (13) are left alone.
            if (keyAscii >= 32 & keyAscii <= 126)
            {
                if (Columna >= 0)
                    colum = Conversions.ToString(Columna);
                Pn_Buscar.Visible = true;
                txtBuscar.Text = Conversions.ToString(e.KeyChar);
                txtBuscar.Focus();
                // The caret goes after the seeded character so that further typing is appended to
                // it.
                txtBuscar.SelectionStart = 1;
            }
        }
        /// <summary>
        /// Column index of the pending search as a string; null until a key is pressed over a cell,
        /// and FILTRAR then applies no column filter.
        /// </summary>
        string colum;

        /// <summary>
        /// Takes the first cell of the current row, not of the clicked column, even when that first
        /// column is hidden.
        /// </summary>
        private void dgvAyuda_CellDoubleClick(System.Object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
        {
            if (dgvAyuda.CurrentRow == null)
                return;
            DataGridViewRow drow = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
            // The value is converted to long and written to the shared
            // MdlVariables.retornoInteger.
            MdlVariables.retornoInteger = Conversions.ToLong(drow.Cells[0].Value);
            this.Close();
        }

        /// <summary>
        /// Assembles the SQL, fills a DataSet, binds its first table, reformats the grid, hides the
        /// search panel and refocuses the grid.
        /// </summary>
        public void FILTRAR()
        {
            ClsConexion cConexion = new ClsConexion();
            string _with1 = null;
            System.Data.SqlClient.SqlConnection sqlConnection1 = new System.Data.SqlClient.SqlConnection(MdlVariables.StrCon);

            try
            {

                sqlConnection1.Open();
                _with1 = "SELECT * FROM afiEstados";

                // Whitespace-only or empty text leaves the query unfiltered.
                if (!string.Equals(Strings.Trim(txtBuscar.Text), ""))
                {
                    // "0" filters on id and "1" on nombre; any other column index, or no column at
                    // all, yields the full list despite typed text.
                    switch (colum ?? "")
                    {
                        case var @case when @case == Conversions.ToString(0):
                            {
                                _with1 = _with1 + " WHERE id LIKE @buscar";
                                break;
                            }

                        case var case1 when case1 == Conversions.ToString(1):
                            {
                                _with1 = _with1 + " WHERE nombre LIKE @buscar";
                                break;
                            }
                    }
                }
                _with1 = _with1 + " ORDER BY id";

                System.Data.SqlClient.SqlCommand sqlCommand1 = new System.Data.SqlClient.SqlCommand(_with1, sqlConnection1);
                // The trimmed text becomes a parameter wrapped in %, so " 12 " turns into "%12%"
                // and matches any value containing 12; it is added even when the query has no
                // WHERE.
                sqlCommand1.Parameters.AddWithValue("@buscar", "%" + Strings.Trim(txtBuscar.Text) + "%");
                {
                    System.Data.SqlClient.SqlDataAdapter SqlDataAdapter1 = new System.Data.SqlClient.SqlDataAdapter();
                    SqlDataAdapter1.SelectCommand = sqlCommand1;
                    System.Data.DataSet DataSet1 = new System.Data.DataSet();
                    SqlDataAdapter1.Fill(DataSet1);
                    // Binding a new table replaces the grid's columns, so the formatting must be
                    // applied again immediately.
                    dgvAyuda.DataSource = DataSet1.Tables[0];
                    FormatGrid();
                    Pn_Buscar.Visible = false;
                    // Returning focus to the grid lets Enter, Escape and the arrow keys work on
                    // the results right away.
                    dgvAyuda.Focus();
                }
                sqlConnection1.Close();
            }
            catch (Exception ex)
            {
                // Connection, query and formatting errors are reported in a message box, and the
                // grid keeps what was bound before the step that failed.
                Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
            }
        }

        private void txtBuscar_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            // Only Enter (char 13) triggers the search; other keys keep editing the text.
            if (e.KeyChar == (char)13)
            {
                FILTRAR();
                Pn_Buscar.Visible = false;
            }
        }

        private void dgvAyuda_KeyDown(System.Object sender, System.Windows.Forms.KeyEventArgs e)
        {
            // Both Enter and Escape close the form; only Enter with a current row stores a value,
            // so Escape leaves MdlVariables.retornoInteger unchanged.
            if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape)
            {
                if (e.KeyCode == Keys.Return && dgvAyuda.CurrentRow != null)
                {
                    DataGridViewRow drow = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                    MdlVariables.retornoInteger = Conversions.ToLong(drow.Cells[0].Value);
                }
                this.Close();
            }
        }
    }
}
