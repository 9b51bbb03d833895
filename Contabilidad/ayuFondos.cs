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
    /// Ayuda de fondos por rendir (rendFondos, los que lee ClsFondos): devuelve el codigo elegido en
    /// MdlVariables.retornoInteger.
    /// </summary>
    public partial class ayuFondos : Office2007Form
    {
        private DataTable tabla;

        public ayuFondos()
        {
            Load += ayuFondos_Load;
            InitializeComponent();
        }

        private void ayuFondos_Load(object sender, EventArgs e)
        {
            var cnn = new SqlConnection(MdlVariables.StrCon);
            var da = new SqlDataAdapter("SELECT codigoFondo, descripcionFondo, colaborador, saldo FROM rendFondos ORDER BY codigoFondo", cnn);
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
            tabla.DefaultView.RowFilter = texto == "" ? "" : "CONVERT(codigoFondo, 'System.String') LIKE '%" + texto + "%' OR CONVERT(descripcionFondo, 'System.String') LIKE '%" + texto + "%' OR CONVERT(colaborador, 'System.String') LIKE '%" + texto + "%'";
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
