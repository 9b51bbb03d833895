using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Ayuda de unidades de negocio (conUnidadNegocio): devuelve el idunineg elegido en MdlVariables.retornoInteger.
    /// </summary>
    public partial class ayuCentroCosto : Office2007Form
    {
        private DataTable tabla;

        public ayuCentroCosto()
        {
            Load += ayuCentroCosto_Load;
            InitializeComponent();
        }

        private void ayuCentroCosto_Load(object sender, EventArgs e)
        {
            var cnn = new SqlConnection(MdlVariables.StrCon);
            var da = new SqlDataAdapter("SELECT idunineg, descripcion FROM conUnidadNegocio ORDER BY idunineg", cnn);
            tabla = new DataTable();
            try
            {
                da.Fill(tabla);
            }
            catch (Exception ex)
            {
                // Una falla de la consulta solo se muestra; la lista queda vacia.
                Interaction.MsgBox(ex.Message);
            }
            dgvAyuda.DataSource = tabla;
            txtBuscar.Select();
        }

        private void txtBuscar_TextChanged(object sender, EventArgs e)
        {
            if (tabla == null)
                return;
            // El texto va dentro de un literal del filtro: se doblan las comillas y se encierran los comodines.
            string texto = txtBuscar.Text.Trim().Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]");
            tabla.DefaultView.RowFilter = texto == "" ? "" : "CONVERT(idunineg, 'System.String') LIKE '%" + texto + "%' OR CONVERT(descripcion, 'System.String') LIKE '%" + texto + "%'";
        }

        private void txtBuscar_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter || e.KeyCode == Keys.Down)
            {
                e.Handled = true;
                dgvAyuda.Select();
            }
            else if (e.KeyCode == Keys.Escape)
                Close();
        }

        private void dgvAyuda_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex >= 0)
                Elegir();
        }

        private void dgvAyuda_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                e.Handled = true;
                Elegir();
            }
            else if (e.KeyCode == Keys.Escape)
                Close();
        }

        // La fila elegida vuelve a quien abrio la ayuda por MdlVariables.
        private void Elegir()
        {
            if (dgvAyuda.CurrentRow == null)
                return;
            DataGridViewRow fila = dgvAyuda.CurrentRow;
            MdlVariables.retornoInteger = Conversions.ToLong(fila.Cells[0].Value);
            Close();
        }
    }
}
