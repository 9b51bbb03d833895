/*
 * Shows up to 500 account rows from conCtaCte in a read-only grid, lets the user narrow them by
 * typing, and hands the chosen row's rutcte text back through MdlVariables.codigocte. On load
 * FILTRAR runs with no filter and FormatGrid labels and colours the columns. Typing a printable
 * key over a cell records that cell's column in colum and opens the search box. Pressing Enter in
 * the box reruns FILTRAR, which filters on that column. A double-click or Return stores the
 * selection and closes the form, and Escape closes it without storing anything.
 */
using DevComponents.DotNetBar;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    [DesignerGenerated()]
    public partial class ayuClientes : Office2007Form
    {
        /// <summary>
        /// Load fires only when the form is shown, so attaching it before InitializeComponent still
        /// finds every control created.
        /// </summary>
        public ayuClientes()
        {
            Load += ayuClientes_Load;
            FormClosing += ayuClientes_FormClosing;
            InitializeComponent();
        }

        /// <summary>
        /// Looks up columns by the aliases FILTRAR selects, so it needs a bound table. Before
        /// binding, the lookups return null and the empty catch swallows the exception, leaving
        /// every later setting unapplied.
        /// </summary>
        private void FormatGrid()
        {
            try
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
                grid.Font = new System.Drawing.Font("Tahoma", 8.0f);
                grid.MultiSelect = false;
                grid.ReadOnly = true;
                grid.RowHeadersVisible = false;
                grid.RowsDefaultCellStyle.BackColor = Color.LightSteelBlue;
                grid.SelectionMode = DataGridViewSelectionMode.CellSelect;
                grid.ShowEditingIcon = false;

                var columna = dgvAyuda.Columns["codcte"];
                columna.Width = 70;
                columna.HeaderText = "Código";

                // In panama mode the rutcte header is taken from ClsPanama after Leer and the
                // digcte column is hidden. Otherwise both columns show fixed labels.
                if (MdlVariables.panama)
                {
                    ClsPanama panama = new ClsPanama(MdlVariables.StrCon);
                    panama.Leer();

                    var columna2 = dgvAyuda.Columns["rutcte"];
                    columna2.Width = 70;
                    columna2.HeaderText = panama.IdentificadorUnicoEmp;

                    var columna3 = dgvAyuda.Columns["digcte"];
                    columna3.Width = 210;
                    columna3.HeaderText = "Dv";
                    columna3.Visible = false;
                }
                else
                {
                    var columna2 = dgvAyuda.Columns["rutcte"];
                    columna2.Width = 70;
                    columna2.HeaderText = "Núm. Legal";

                    var columna3 = dgvAyuda.Columns["digcte"];
                    columna3.Width = 210;
                    columna3.HeaderText = "Dv";
                }

                var columna4 = dgvAyuda.Columns["nomcte"];
                columna4.Width = 100;
                columna4.HeaderText = "Razon Social";
                columna4.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;

                var columna5 = dgvAyuda.Columns["status"];
                columna5.Width = 210;
                columna5.HeaderText = "Nombre";
                columna5.Visible = false;

                var columna6 = dgvAyuda.Columns["fantasia"];
                columna6.Width = 150;
                columna6.HeaderText = "Nombre Fantasia";

                var columna7 = dgvAyuda.Columns["tipo"];
                columna7.Width = 100;
                columna7.HeaderText = "Tipo";

                // Rows with status 2 are painted red. The DBNull test runs first, so null statuses
                // are skipped rather than compared. The loose VB comparison matches a 2 of any
                // numeric type.
                foreach (DataGridViewRow fila in dgvAyuda.Rows)
                {
                    if (!Information.IsDBNull(fila.Cells["status"].Value))
                        if (Operators.ConditionalCompareObjectEqual(fila.Cells["status"].Value, 2, false))
                            fila.DefaultCellStyle.BackColor = Color.Red;
                }
            }
            catch (Exception ex)
            {
            }
        }

        /// <summary>
        /// A caller-supplied Tag is kept, and only a missing one becomes 1. colum is still null
        /// here, so FILTRAR loads the unfiltered list. FILTRAR already calls FormatGrid, so the
        /// call after it reapplies the same styling.
        /// </summary>
        private void ayuClientes_Load(object sender, EventArgs e)
        {
            if (Information.IsNothing(Tag))
                Tag = 1;
            txtBuscar.Text = "";
            FILTRAR();
            FormatGrid();

            if (MdlVariables.panama)
            {
                ClsPanama panama = new ClsPanama(MdlVariables.StrCon);
                panama.Leer();
                Text = "Listado de " + panama.IdentificadorUnicoEmp;
            }
        }

        /// <summary>
        /// Column index, as text, of the cell that was current when typing began. FILTRAR reads it
        /// to pick the filtered column, and it keeps its value across later searches and F5.
        /// </summary>
        string colum;

        private void dgvAyuda_KeyPress(object sender, KeyPressEventArgs e)
        {
            int intIndice = default;
            var filaActual = dgvAyuda.CurrentRow;
            try
            {
                // With no current cell the exception is ignored and intIndice stays 0, so the
                // search falls on codcte.
                intIndice = dgvAyuda.CurrentCell.ColumnIndex;
            }

            catch (Exception ex)
            {
            }

            var caracter = e.KeyChar;
            // Only printable ASCII, from space to tilde, opens the search box, so control
            // characters such as Enter or Escape do not. The typed character seeds the box and the
            // caret goes after it, so further typing appends.
            if (caracter >= ' ' && caracter <= '~')
            {
                colum = Conversions.ToString(intIndice);
                Pn_Buscar.Visible = true;
                txtBuscar.Text = Conversions.ToString(e.KeyChar);
                txtBuscar.Focus();
                txtBuscar.SelectionStart = 1;
            }
        }

        private void dgvAyuda_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            int col = e.ColumnIndex;
            int row = e.RowIndex;
            // Header cells report -1 for row or column, so double-clicking a header does nothing.
            if (col >= 0 & row >= 0)
            {
                // The tax id is handed back as its raw text, so leading zeros are kept.
                MdlVariables.codigocte = Conversions.ToString(dgvAyuda.Rows[row].Cells["rutcte"].Value);
                Close();
            }
        }

        public void FILTRAR()
        {
            var MyConcentrado = new ClsConexion();
            string SQL;
            var SQLConn = new SqlConnection(MdlVariables.StrCon);
            SQL = "";
            try
            {
                SQLConn.Open();
                SQL = "SELECT ";
                SQL = SQL + "TOP(500) ";
                SQL = SQL + "CONVERT(VARCHAR,ISNULL(codcte,'')) as codcte, ";
                SQL = SQL + "CONVERT(VARCHAR,ISNULL(rutcte,'')) as rutcte, ";
                SQL = SQL + "CONVERT(VARCHAR,ISNULL(digcte,'')) as digcte, ";
                SQL = SQL + "UPPER(ISNULL(nomcte,'')) as nomcte, ";
                // Both NULL and empty fantasia values show as N/A.
                SQL = SQL + "UPPER(ISNULL(NULLIF(fantasia, ''), 'N/A')) as fantasia,";
                // Type codes 1 to 4 and 9 get a label. Any other code, including NULL, shows N/A.
                SQL = SQL + "CASE TIPO ";
                SQL = SQL + "WHEN 1 THEN 'CLIENTE' ";
                SQL = SQL + "WHEN 2 THEN 'PROVEEDOR' ";
                SQL = SQL + "WHEN 3 THEN 'EMPLEADO' ";
                SQL = SQL + "WHEN 4 THEN 'HONORARIO' ";
                SQL = SQL + "WHEN 9 THEN 'UNIVERSAL' ";
                SQL = SQL + "Else 'N/A' ";
                SQL = SQL + "End As tipo, ";
                SQL = SQL + "status ";
                SQL = SQL + "From conCtaCte ";
                // colum 0, 1, 3 and 4 map to codcte, rutcte, nomcte and fantasia. A value of 2
                // (digcte) or anything above 4 (tipo, status) adds no WHERE and returns the full
                // list. Example: typing "AB" over a Razon Social cell sets colum to "3" and yields
                // nomcte LIKE '%AB%' ORDER BY nomcte.
                if (!Information.IsNothing(colum) && (Conversions.ToDouble(colum) >= 0d & Conversions.ToDouble(colum) <= 4d & Conversions.ToDouble(colum) != 2d))
                {
                    SQL = SQL + "WHERE ";
                    string argexpr = colum;
                    var argbooleanexpr = Operators.CompareString(argexpr, Conversions.ToString(0), false) == 0;
                    if (argbooleanexpr == true)
                    {
                        SQL = SQL + " codcte LIKE '%' + @buscar + '%'";
                        SQL = SQL + " ORDER BY codcte";
                    }
                    else
                    {
                        argbooleanexpr = Operators.CompareString(argexpr, Conversions.ToString(1), false) == 0;
                        if (argbooleanexpr == true)
                        {
                            SQL = SQL + " rutcte LIKE '%' + @buscar + '%'";
                            SQL = SQL + " ORDER BY rutcte";
                        }
                        else
                        {
                            argbooleanexpr = Operators.CompareString(argexpr, Conversions.ToString(3), false) == 0;
                            if (argbooleanexpr == true)
                            {
                                SQL = SQL + " nomcte LIKE '%' + @buscar + '%'";
                                SQL = SQL + " ORDER BY nomcte";
                            }
                            else
                            {
                                argbooleanexpr = Operators.CompareString(argexpr, Conversions.ToString(4), false) == 0;
                                if (argbooleanexpr == true)
                                {
                                    SQL = SQL + " fantasia LIKE '%' + @buscar + '%'";
                                    SQL = SQL + " ORDER BY fantasia";
                                }
                            }
                        }
                    }
                }

                var ADP = new SqlDataAdapter(SQL, SQLConn);
                // Surrounding spaces are trimmed. An empty string gives LIKE '%%', which matches
                // every non-null value of the chosen column.
                ADP.SelectCommand.Parameters.AddWithValue("@buscar", txtBuscar.Text.Trim());
                var ds = new DataSet();
                ADP.Fill(ds);
                // Rebinding produces fresh columns with default headers, which is why FormatGrid
                // runs again.
                dgvAyuda.DataSource = ds.Tables[0];
                FormatGrid();
                Pn_Buscar.Visible = false;
                dgvAyuda.Focus();
                SQLConn.Close();
                SQLConn.Dispose();
            }
            catch (Exception ex)
            {
                // Any failure shows its message and skips the rebinding, so the grid keeps its
                // previous rows and the panel stays visible.
                Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
            }
        }

        private void txtBuscar_KeyPress(object sender, KeyPressEventArgs e)
        {
            // FILTRAR hides the panel only when the query succeeds, so this line also closes it
            // after a failed query.
            if (e.KeyChar == (char)13)
            {
                FILTRAR();
                Pn_Buscar.Visible = false;
            }
        }

        private void dgvAyuda_KeyDown(object sender, KeyEventArgs e)
        {
            // F5 clears the text but leaves colum set. With colum "3" the query becomes nomcte
            // LIKE '%%' ORDER BY nomcte, which returns every row with a non-null name in name
            // order rather than the original unfiltered list.
            if (e.KeyCode == Keys.F5)
            {
                txtBuscar.Text = "";
                FILTRAR();
            }

            if (Information.IsDBNull(dgvAyuda.CurrentRow))
                return;
            // With no current row, as with an empty result, Return and Escape do nothing and the
            // form stays open.
            if (Information.IsNothing(dgvAyuda.CurrentRow))
                return;
            if (e.KeyCode == Keys.Return | e.KeyCode == Keys.Escape)
            {
                DataGridViewRow fila = dgvAyuda.Rows[dgvAyuda.CurrentRow.Index];
                // Cells[1] is taken by position, which is rutcte in the SELECT order. Users can
                // drag columns, but that changes only DisplayIndex, not the cell index. Return
                // hands back the raw text, as a double-click does; Escape closes handing back nothing.
                if (e.KeyCode == Keys.Return)
                    MdlVariables.codigocte = Conversions.ToString(fila.Cells[1].Value);
                Close();
            }
        }

        private void ayuClientes_FormClosing(object sender, FormClosingEventArgs e)
        {
        }
    }
}
