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
    /// Ayuda del plan de cuentas: las cuentas de imputacion del periodo que trae Tag (string[]: [0] periodo, [1] "0")
    /// por ClsPlandeCuentas.LeerTodasCuentas; devuelve la cuenta elegida en MdlVariables.retornoString.
    /// </summary>
    public partial class ayuPlandeCuenta : Office2007Form
    {
        private DataTable tabla;

        public ayuPlandeCuenta()
        {
            Load += ayuPlandeCuenta_Load;
            InitializeComponent();
        }

        private void ayuPlandeCuenta_Load(object sender, EventArgs e)
        {
            string[] datos = (string[])Tag;
            var unacuenta = new ClsPlandeCuentas(MdlVariables.StrCon);
            unacuenta.Periodo = Conversions.ToInteger(datos[0]);
            DataView vista = unacuenta.LeerTodasCuentas().DefaultView;
            vista.Sort = "cuenta";
            tabla = vista.ToTable(false, "cuenta", "descripcion");
            dgvAyuda.DataSource = tabla;
            txtBuscar.Select();
        }

        private void txtBuscar_TextChanged(object sender, EventArgs e)
        {
            if (tabla == null)
                return;
            // El texto va dentro de un literal del filtro: se doblan las comillas y se encierran los comodines.
            string texto = txtBuscar.Text.Trim().Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]");
            tabla.DefaultView.RowFilter = texto == "" ? "" : "CONVERT(cuenta, 'System.String') LIKE '%" + texto + "%' OR CONVERT(descripcion, 'System.String') LIKE '%" + texto + "%'";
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
            MdlVariables.retornoString = Conversions.ToString(fila.Cells[0].Value);
            Close();
        }
    }
}
