/*
 * Lists the analysis codes and descriptions for the type held in MdlVariables.Tipo_Analisis in a
 * read-only grid and hands the chosen code back through MdlVariables.retornoInteger. Typing a
 * printable character in the grid shows a search box seeded with that character and records the
 * current column. Enter in the box reruns FILTRAR, which adds a contains filter on the code
 * (column 0) or the description (column 1). Double-click or Enter on a row stores that row's first
 * cell and closes; Escape closes without storing.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using PeldarexUtiles;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class ayuAnalisis : Form
    {
        private System.ComponentModel.IContainer components;
        private DataGridView _dgvAyuda;

        internal virtual DataGridView dgvAyuda
        {
            get => _dgvAyuda;

            // The synchronized setter moves the grid's key-press, double-click and key-down
            // handlers from the old grid to the new one.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler handler = dgvAyuda_KeyPress;
                DataGridViewCellEventHandler handler1 = dgvAyuda_CellDoubleClick;
                KeyEventHandler handler2 = dgvAyuda_KeyDown;
                var EventDelegateTemp = _dgvAyuda;
                if (EventDelegateTemp is not null)
                {
                    EventDelegateTemp.KeyPress -= handler;
                    EventDelegateTemp.CellDoubleClick -= handler1;
                    EventDelegateTemp.KeyDown -= handler2;
                }

                _dgvAyuda = value;
                EventDelegateTemp = _dgvAyuda;
                if (EventDelegateTemp is not null)
                {
                    EventDelegateTemp.KeyPress += handler;
                    EventDelegateTemp.CellDoubleClick += handler1;
                    EventDelegateTemp.KeyDown += handler2;
                }
            }
        }
        private Panel _Pn_Buscar;

        internal virtual Panel Pn_Buscar
        {
            get => _Pn_Buscar;

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set => _Pn_Buscar = value;
        }
        private TextBox _txtBuscar;

        internal virtual TextBox txtBuscar
        {
            get => _txtBuscar;

            // The search box's Enter handler follows the box through this setter.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler handler = txtBuscar_KeyPress;
                var EventDelegateTemp = _txtBuscar;
                if (EventDelegateTemp is not null)
                {
                    EventDelegateTemp.KeyPress -= handler;
                }

                _txtBuscar = value;
                EventDelegateTemp = _txtBuscar;
                if (EventDelegateTemp is not null)
                {
                    EventDelegateTemp.KeyPress += handler;
                }
            }
        }
        /// <summary>
        /// The column index saved as text when searching starts. Only "0" and "1" add a filter, so
        /// while it is null, as at first load, the list is unfiltered.
        /// </summary>
        private string colum;

        public ayuAnalisis()
        {
            // Load is hooked before InitializeComponent and runs when the form is first shown.
            Load += ayuAnalisis_Load;
            InitializeComponent();
        }

        /// <summary>
        /// Descarga realizada por el formulario padre
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components is not null)
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        /// <summary>
        /// The grid fills the form and the search panel starts hidden. The panel is added to
        /// Controls before the grid, so it sits in front of the grid when shown.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            dgvAyuda = new DataGridView();
            Pn_Buscar = new Panel();
            txtBuscar = new TextBox();
            ((System.ComponentModel.ISupportInitialize)dgvAyuda).BeginInit();
            Pn_Buscar.SuspendLayout();
            SuspendLayout();
            dgvAyuda.AllowUserToAddRows = false;
            dgvAyuda.AllowUserToDeleteRows = false;
            dgvAyuda.AllowUserToOrderColumns = true;
            dgvAyuda.AllowUserToResizeRows = false;
            dgvAyuda.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dgvAyuda.Dock = DockStyle.Fill;
            dgvAyuda.Location = new System.Drawing.Point(0, 0);
            dgvAyuda.MultiSelect = false;
            dgvAyuda.Name = "dgvAyuda";
            dgvAyuda.ReadOnly = true;
            dgvAyuda.RowHeadersVisible = false;
            dgvAyuda.ScrollBars = ScrollBars.Vertical;
            dgvAyuda.SelectionMode = DataGridViewSelectionMode.CellSelect;
            dgvAyuda.ShowEditingIcon = false;
            dgvAyuda.Size = new System.Drawing.Size(342, 166);
            dgvAyuda.TabIndex = 0;
            // 
            // Pn_Buscar
            // 
            Pn_Buscar.BorderStyle = BorderStyle.Fixed3D;
            Pn_Buscar.Controls.Add(txtBuscar);
            Pn_Buscar.Location = new System.Drawing.Point(61, 12);
            Pn_Buscar.Name = "Pn_Buscar";
            Pn_Buscar.Size = new System.Drawing.Size(214, 40);
            Pn_Buscar.TabIndex = 2;
            Pn_Buscar.Visible = false;
            // 
            // txtBuscar
            // 
            txtBuscar.CharacterCasing = CharacterCasing.Upper;
            txtBuscar.Location = new System.Drawing.Point(7, 8);
            txtBuscar.Name = "txtBuscar";
            txtBuscar.Size = new System.Drawing.Size(200, 20);
            txtBuscar.TabIndex = 0;
            // 
            // ayuAnalisis
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            this.AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(342, 166);
            Controls.Add(Pn_Buscar);
            Controls.Add(dgvAyuda);
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            Name = "ayuAnalisis";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Listado de Análisis de Ventas";
            ((System.ComponentModel.ISupportInitialize)dgvAyuda).EndInit();
            Pn_Buscar.ResumeLayout(false);
            Pn_Buscar.PerformLayout();
            ResumeLayout(false);
        }

        /// <summary>
        /// Dar formato al datagridview y fijarle un ancho a cada columna
        /// </summary>
        private void FormatGrid()
        {
            // Re-applies grid styling and sizes the two columns by name. It runs after each data
            // bind, and it needs the query to return columns named codigoAnalisis and descripcion,
            // since Columns[name] gives null for a missing name.
            var dg = dgvAyuda;
            dg.AllowUserToAddRows = false;
            dg.AllowUserToDeleteRows = false;
            dg.AllowUserToOrderColumns = true;
            dg.AllowUserToResizeRows = false;
            dg.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.Beige;
            dg.BackColor = System.Drawing.Color.White;
            dg.BackgroundColor = System.Drawing.Color.Lavender;
            dg.BorderStyle = BorderStyle.None;
            dg.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dg.DisplayedRowCount(true);
            dg.Dock = DockStyle.Fill;
            dg.Font = new System.Drawing.Font("Tahoma", 8.0f);
            dg.MultiSelect = false;
            dg.ReadOnly = true;
            dg.RowHeadersVisible = false;
            dg.RowsDefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue;
            dg.SelectionMode = DataGridViewSelectionMode.CellSelect;
            dg.ShowEditingIcon = false;
            dg = null;

            // DEFINCION DE COLUMNAS DE LA LISTA
            var cl = dgvAyuda.Columns["codigoAnalisis"];
            {
                cl.Width = 70;
                cl.HeaderText = "Código";
                // With Fill mode both columns stretch to share the grid's width.
                cl.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            }

            cl = null;
            cl = dgvAyuda.Columns["descripcion"];
            {
                cl.Width = 210;
                cl.HeaderText = "Nombre";
                cl.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            }

            cl = null;
        }

        private void ayuAnalisis_Load(object sender, EventArgs e)
        {
            var conexion = new ClsConexion();
            var conect = new SqlConnection(MdlVariables.StrCon);
            try
            {
                // Clearing the search text makes the first load unfiltered.
                txtBuscar.Text = "";
                FILTRAR();
                FormatGrid();
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
            }
        }

        private void dgvAyuda_KeyPress(object sender, KeyPressEventArgs e)
        {
            var fila = dgvAyuda.CurrentRow;
            int cl;
            // Takes the current cell's column, or CurrentCellAddress.X, which is -1 when there is
            // no current cell; "-1" then matches no filter.
            cl = dgvAyuda.CurrentCell?.ColumnIndex ?? dgvAyuda.CurrentCellAddress.X;
            char letra;
            letra = e.KeyChar;
            // Only printable ASCII from space to '~' opens the search box; Enter, Escape and
            // control keys are left to KeyDown.
            if ((letra >= ' ') & (letra <= '~'))
            {
                colum = cl.ToString();
                Pn_Buscar.Visible = true;
                txtBuscar.Text = Conversions.ToString(e.KeyChar);
                txtBuscar.Focus();
                // The caret goes after the seeded character, so further typing extends the search
                // text.
                txtBuscar.SelectionStart = 1;
            }
        }

        private void dgvAyuda_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (dgvAyuda.CurrentRow is null)
                return;
            var r = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
            // Cells[0] follows the column collection index, not display order, so it stays the
            // code column even after the user reorders columns. A non-numeric value throws on
            // conversion.
            MdlVariables.retornoInteger = Conversions.ToLong(r.Cells[0].Value);
            Close();
        }

        public void FILTRAR()
        {
            var conexion = new ClsConexion();
            string sql;
            var conect = new SqlConnection(MdlVariables.StrCon);
            sql = "";
            try
            {
                conect.Open();
                // The search text travels as a parameter, and the SQL wraps it in '%'. For
                // example, colum "1" with text "VENTA" keeps rows whose description contains
                // VENTA.
                sql = "SELECT codigoAnalisis,descripcion FROM conAnalisis WHERE tipoanalisis = @tipoAnalisis";
                if ((Strings.Trim(txtBuscar.Text) ?? "") != ("" ?? ""))
                {
                    string xColumna = colum;
                    // Column 0 filters on the code and column 1 on the description; any other
                    // column leaves the query unfiltered even with text entered.
                    if ((xColumna ?? "") == (0.ToString() ?? ""))
                        sql = sql + " AND codigoAnalisis LIKE '%' + @buscar + '%'";
                    else if ((xColumna ?? "") == (1.ToString() ?? ""))
                        sql = sql + " AND descripcion LIKE '%' + @buscar + '%'";
                }

                var cmd = new SqlCommand(sql, conect);
                cmd.Parameters.AddWithValue("@tipoAnalisis", MdlVariables.Tipo_Analisis.ToString());
                cmd.Parameters.AddWithValue("@buscar", Strings.Trim(txtBuscar.Text));
                var adr = new SqlDataAdapter();
                adr.SelectCommand = cmd;
                var ds = new DataSet();
                adr.Fill(ds);
                // Binds the first result table; FormatGrid must follow because it needs the bound
                // columns.
                dgvAyuda.DataSource = ds.Tables[0];
                FormatGrid();
                // Hides the search box and returns focus to the grid, so typing can start a new
                // search.
                Pn_Buscar.Visible = false;
                dgvAyuda.Focus();
                conect.Close();
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
            }
        }

        private void txtBuscar_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Enter applies the search; blank text reloads the full list.
            if (e.KeyChar == '\r')
            {
                FILTRAR();
                Pn_Buscar.Visible = false;
            }
        }

        private void dgvAyuda_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == System.Windows.Forms.Keys.Return | e.KeyCode == System.Windows.Forms.Keys.Escape)
            {
                // Return or Escape closes. Only Return with a current row stores a code, so Escape
                // leaves MdlVariables.retornoInteger at its previous value.
                if (e.KeyCode == System.Windows.Forms.Keys.Return && dgvAyuda.CurrentRow is not null)
                {
                    var r = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                    MdlVariables.retornoInteger = Conversions.ToLong(r.Cells[0].Value);
                }
                Close();
            }
        }
    }
}
