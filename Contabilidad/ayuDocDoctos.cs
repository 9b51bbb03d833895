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
    /// Ayuda de documentos de compras y ventas (cyvEncabezado) de un RUT: Tag trae un Dictionary con Tipo_Ingreso,
    /// Periodo y Mes (0: todos), TipoDocto, Desde y Tipo_Filtro; rutCte el RUT. La eleccion vuelve en
    /// Tag["Numero_Docto"] y su correlativo en MdlVariables.retornoInteger (0 si no se eligio).
    /// </summary>
    public partial class ayuDocDoctos : Office2007Form
    {
        public string rutCte = "";
        private System.Collections.Generic.Dictionary<string, string> filtro;
        private DataTable tabla;

        public ayuDocDoctos()
        {
            Load += ayuDocDoctos_Load;
            InitializeComponent();
        }

        private void ayuDocDoctos_Load(object sender, EventArgs e)
        {
            var cnn = new SqlConnection(MdlVariables.StrCon);
            var da = new SqlDataAdapter("SELECT correlativo, num_documento, fecha_ing, monto_total FROM cyvEncabezado WHERE rut = @rut AND tipo_ingreso = @tipo_ingreso AND tipo_documento = @tipo_documento AND (@periodo = 0 OR periodo = @periodo) AND (@mes = 0 OR mes = @mes) ORDER BY fecha_ing, num_documento", cnn);
            filtro = (System.Collections.Generic.Dictionary<string, string>)Tag;
            da.SelectCommand.Parameters.AddWithValue("@rut", Conversions.ToInteger(Conversion.Val(rutCte)));
            da.SelectCommand.Parameters.AddWithValue("@tipo_ingreso", Conversions.ToInteger(Conversion.Val(filtro["Tipo_Ingreso"])));
            da.SelectCommand.Parameters.AddWithValue("@tipo_documento", Conversions.ToInteger(Conversion.Val(filtro["TipoDocto"])));
            da.SelectCommand.Parameters.AddWithValue("@periodo", Conversions.ToInteger(Conversion.Val(filtro["Periodo"])));
            da.SelectCommand.Parameters.AddWithValue("@mes", Conversions.ToInteger(Conversion.Val(filtro["Mes"])));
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
            tabla.DefaultView.RowFilter = texto == "" ? "" : "CONVERT(num_documento, 'System.String') LIKE '%" + texto + "%'";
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
            filtro["Numero_Docto"] = Conversions.ToString(fila.Cells["num_documento"].Value);
            MdlVariables.retornoInteger = Conversions.ToLong(fila.Cells["correlativo"].Value);
            Close();
        }
    }
}
