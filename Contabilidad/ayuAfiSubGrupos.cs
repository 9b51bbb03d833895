/*
 * Shows a lookup list of the sub-groups of one group and passes the picked row's first cell back
 * through MdlVariables.retornoInteger. The caller sets idGrupo before the form is shown. Load then
 * runs FILTRAR, which queries afiSubGrupo for that group, binds the result to the grid and calls
 * FormatGrid to show only id, idGrupo and nombre. A printable key on the grid opens a small search
 * box that starts with that key and records the current column; Enter in the box runs FILTRAR
 * again with a LIKE filter on that column. Double-click or Enter on the grid stores the value and
 * closes the form; Escape closes it without storing anything.
 */
using System;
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
    /// <summary>
    /// A dialog of fixed size (MinimumSize equals MaximumSize) with a hidden search panel laid over
    /// a read-only grid that fills the form.
    /// </summary>
    [DesignerGenerated()]
    public class ayuAfiSubGrupos : DevComponents.DotNetBar.Office2007Form
    {
        [DebuggerBrowsable(DebuggerBrowsableState.Never)]
        [AccessedThroughProperty("txtBuscar")]
        private TextBox _txtBuscar;

        [DebuggerBrowsable(DebuggerBrowsableState.Never)]
        [AccessedThroughProperty("Pn_Buscar")]
        private Panel _Pn_Buscar;

        [DebuggerBrowsable(DebuggerBrowsableState.Never)]
        [AccessedThroughProperty("dgvAyuda")]
        private DataGridView _dgvAyuda;

        public ayuAfiSubGrupos()
        {
            // The handler is attached before the controls exist, but it only runs when the form is
            // first shown, after InitializeComponent has assigned them.
            this.Load += new EventHandler(ayuAfiBienes_Load);
            InitializeComponent();
        }

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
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

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.txtBuscar = new TextBox();
            this.Pn_Buscar = new Panel();
            this.dgvAyuda = new DataGridView();
            this.Pn_Buscar.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.dgvAyuda).BeginInit();
            this.SuspendLayout();
            // 
            // txtBuscar
            // 
            this.txtBuscar.CharacterCasing = CharacterCasing.Upper;
            this.txtBuscar.Location = new Point(7, 8);
            this.txtBuscar.Name = "txtBuscar";
            this.txtBuscar.Size = new Size(200, 20);
            this.txtBuscar.TabIndex = 0;
            // 
            // Pn_Buscar
            // 
            this.Pn_Buscar.BorderStyle = BorderStyle.Fixed3D;
            this.Pn_Buscar.Controls.Add(this.txtBuscar);
            this.Pn_Buscar.Location = new Point(66, 12);
            this.Pn_Buscar.Name = "Pn_Buscar";
            this.Pn_Buscar.Size = new Size(214, 40);
            this.Pn_Buscar.TabIndex = 5;
            this.Pn_Buscar.Visible = false;
            // 
            // dgvAyuda
            // 
            this.dgvAyuda.AllowUserToAddRows = false;
            this.dgvAyuda.AllowUserToDeleteRows = false;
            this.dgvAyuda.AllowUserToOrderColumns = true;
            this.dgvAyuda.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvAyuda.Dock = DockStyle.Fill;
            this.dgvAyuda.Location = new Point(0, 0);
            this.dgvAyuda.Name = "dgvAyuda";
            this.dgvAyuda.ReadOnly = true;
            this.dgvAyuda.Size = new Size(415, 170);
            this.dgvAyuda.TabIndex = 4;
            // 
            // ayuAfiSubGrupos
            // 
            this.AutoScaleDimensions = new SizeF(6.0f, 13.0f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(415, 170);
            this.Controls.Add(this.Pn_Buscar);
            this.Controls.Add(this.dgvAyuda);
            this.DoubleBuffered = true;
            this.EnableGlass = false;
            this.FlattenMDIBorder = false;
            this.MaximumSize = new Size(431, 209);
            this.MinimumSize = new Size(431, 209);
            this.Name = "ayuAfiSubGrupos";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Listado Sub-Grupos";
            this.Pn_Buscar.ResumeLayout(false);
            this.Pn_Buscar.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.dgvAyuda).EndInit();
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Assigning a text box moves the KeyPress handler from the old instance to the new one, so
        /// the assignment in InitializeComponent is what connects Enter-to-search.
        /// </summary>
        internal virtual TextBox txtBuscar
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtBuscar;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(txtBuscar_KeyPress);
                TextBox value2 = _txtBuscar;
                if (value2 != null)
                {
                    value2.KeyPress -= value1;
                }
                _txtBuscar = value;
                value2 = _txtBuscar;
                if (value2 != null)
                {
                    value2.KeyPress += value1;
                }
            }
        }

        internal virtual Panel Pn_Buscar
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Pn_Buscar;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Pn_Buscar = value;
            }
        }

        /// <summary>
        /// The setter detaches the three grid handlers from the previous grid and attaches them to
        /// the new one, so a grid replaced through this property keeps its key and double-click
        /// behaviour.
        /// </summary>
        internal virtual DataGridView dgvAyuda
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _dgvAyuda;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler value1 = new KeyPressEventHandler(dgvAyuda_KeyPress);
                DataGridViewCellEventHandler value2 = new DataGridViewCellEventHandler(dgvAyuda_CellDoubleClick);
                KeyEventHandler value3 = new KeyEventHandler(dgvAyuda_KeyDown);
                DataGridView value4 = _dgvAyuda;
                if (value4 != null)
                {
                    value4.KeyPress -= value1;
                    value4.CellDoubleClick -= value2;
                    value4.KeyDown -= value3;
                }
                _dgvAyuda = value;
                value4 = _dgvAyuda;
                if (value4 != null)
                {
                    value4.KeyPress += value1;
                    value4.CellDoubleClick += value2;
                    value4.KeyDown += value3;
                }
            }
        }

        // RUTINAS
        private string colum;
        /// <summary>
        /// The group whose sub-groups are listed. FILTRAR formats it into the WHERE clause, so set
        /// it before the form loads; if it is left at 0, the query asks for idGrupo = 0.
        /// </summary>
        public int idGrupo;


        /// <summary>
        /// Restyles the grid, hides every bound column, then shows id, idGrupo and nombre at
        /// display positions 0, 1 and 2. Columns are found by name, so the bound table must contain
        /// all three; if one is missing, the lookup returns null and setting Width throws.
        /// </summary>
        private void FormatGrid()
        {
            var grid = dgvAyuda;

            grid.AllowUserToAddRows = false;
            grid.AllowUserToDeleteRows = false;
            grid.AllowUserToOrderColumns = true;
            grid.AllowUserToResizeRows = false;
            grid.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
            grid.BackColor = Color.White;
            grid.BackgroundColor = Color.Lavender;
            grid.BorderStyle = BorderStyle.None;
            grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            grid.DisplayedRowCount(true);
            grid.Dock = DockStyle.Fill;
            grid.Font = new Font("Tahoma", 8.0f, FontStyle.Regular);
            grid.MultiSelect = false;
            grid.ReadOnly = true;
            grid.RowHeadersVisible = false;
            grid.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
            grid.SelectionMode = DataGridViewSelectionMode.CellSelect;
            grid.ShowEditingIcon = false;

            // Hiding everything first keeps any extra column returned by SELECT * out of view.
            foreach (DataGridViewColumn column in grid.Columns)
                column.Visible = false;

            var colum = dgvAyuda.Columns["id"];
            colum.Width = 70;
            colum.HeaderText = "ID Sub-Grupo";
            colum.Visible = true;
            colum.DisplayIndex = 0;

            colum = dgvAyuda.Columns["nombre"];
            colum.Width = 200;
            colum.HeaderText = "Nombre";
            // Fill lets nombre take up the width left over after the two id columns.
            colum.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            colum.Visible = true;
            colum.DisplayIndex = 2;

            colum = dgvAyuda.Columns["idGrupo"];
            colum.Width = 70;
            colum.HeaderText = "ID Grupo";
            colum.Visible = true;
            colum.DisplayIndex = 1;
        }

        private void ayuAfiBienes_Load(object sender, EventArgs e)
        {
            this.Text = "Listado de Sub-Grupos";
            // FILTRAR already calls FormatGrid when it succeeds. If FILTRAR fails and binds
            // nothing, this second call throws on the missing id column and the catch below
            // reports it.
            try
            {
                // An empty search box makes FILTRAR skip the LIKE condition, so the whole group is
                // listed.
                txtBuscar.Text = "";
                FILTRAR();
                FormatGrid();
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
            }
        }

        private void dgvAyuda_KeyPress(System.Object sender, KeyPressEventArgs e)
        {
            var row = dgvAyuda.CurrentRow;
            // CurrentCell is null when the grid has no rows, so nothing is done on an empty
            // result.
            if (dgvAyuda.CurrentCell == null)
                return;
            var index = dgvAyuda.CurrentCell.ColumnIndex;

            // Only printable ASCII from space to tilde opens the search box; control characters
            // such as Enter (13) or Escape (27) do not.
            if (e.KeyChar >= 32 && e.KeyChar <= 126)
            {
                // The column index is kept as a string, which FILTRAR compares with "0" (id) and
                // "2" (nombre); in any other column the search adds no filter. For example,
                // pressing A on a cell in column 2 stores "2", shows the panel holding "A" and
                // puts the caret after it, so later keys add to the text.
                colum = Conversions.ToString(index);
                this.Pn_Buscar.Visible = true;
                this.txtBuscar.Text = Conversions.ToString(e.KeyChar);
                this.txtBuscar.Focus();
                this.txtBuscar.SelectionStart = 1;
            }
        }

        private void dgvAyuda_CellDoubleClick(System.Object sender, DataGridViewCellEventArgs e)
        {
            // The current row is used rather than e.RowIndex, so the value returned comes from
            // whichever row holds the current cell.
            if (dgvAyuda.CurrentRow == null)
                return;
            var row = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
            // Cells[0] is the first column in the bound table's query order, which need not be the
            // first column on screen.
            MdlVariables.retornoInteger = Conversions.ToLong(row.Cells[0].Value);
            this.Close();
        }

        // ----------------------------------------- RUTINAS DE PROGRAMA
        public void FILTRAR()
        {
            var con = new ClsConexion();
            string sql;

            var Cn = new SqlConnection(MdlVariables.StrCon);

            try
            {
                Cn.Open();
                // idGrupo is an int written straight into the text, for example "WHERE idGrupo =
                // 5"; the search text goes through @buscar instead.
                sql = string.Format("SELECT * FROM afiSubGrupo WHERE idGrupo = {0} ", idGrupo);
                // A blank search box adds no condition. Otherwise colum chooses the column: with
                // idGrupo 5, colum "2" and text CAJA the result is "... WHERE idGrupo = 5  AND
                // nombre LIKE @buscar ORDER BY id" with @buscar set to "%CAJA%".
                if (Operators.CompareString(Strings.Trim(txtBuscar.Text), "", false) != 0)
                {
                    if (Operators.CompareString(colum, Conversions.ToString(0), false) == 0)
                        sql = sql + " AND id LIKE @buscar";
                    else if (Operators.CompareString(colum, Conversions.ToString(2), false) == 0)
                        sql = sql + " AND nombre LIKE @buscar";
                }

                sql = sql + " ORDER BY id";
                var cmd = new SqlCommand(sql, Cn);
                // The parameter is added even when the SQL has no @buscar. The % on both sides
                // lets LIKE match the text anywhere in the value.
                cmd.Parameters.AddWithValue("@buscar", "%" + Strings.Trim(txtBuscar.Text) + "%");
                var Da = new SqlDataAdapter();
                Da.SelectCommand = cmd;
                var ds = new DataSet();
                Da.Fill(ds);
                // Binding the new table replaces the grid's columns, so FormatGrid must run again
                // after this line.
                dgvAyuda.DataSource = ds.Tables[0];
                FormatGrid();
                // Hiding the panel and focusing the grid sends keys back to the grid, so Enter,
                // Escape and type-to-search work on the new results.
                Pn_Buscar.Visible = false;
                dgvAyuda.Focus();
                Cn.Close();
            }
            catch (Exception ex)
            {
                // Errors are shown and not rethrown, so the grid keeps whatever data it already
                // had.
                Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
            }
        }

        private void txtBuscar_KeyPress(System.Object sender, KeyPressEventArgs e)
        {
            // Enter (13) runs the search; any other key only edits the text.
            if (e.KeyChar == 13)
            {
                this.FILTRAR();
                this.Pn_Buscar.Visible = false;
            }
        }

        private void dgvAyuda_KeyDown(System.Object sender, KeyEventArgs e)
        {
            // Enter takes the current row and closes; Escape closes without taking it.
            if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape)
            {
                // With no rows CurrentRow is null, so Enter only closes the form and
                // retornoInteger keeps its previous value.
                if (e.KeyCode == Keys.Return && dgvAyuda.CurrentRow != null)
                {
                    var row = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                    MdlVariables.retornoInteger = Conversions.ToLong(row.Cells[0].Value);
                }
                this.Close();
            }
        }
    }
}
