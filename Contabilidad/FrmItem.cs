/*
 * Maintains the conItem table. The grid lists every item, and clicking a row loads that item into
 * the fields with a ClsPresupuesto marked as stored. Nuevo clears the fields and creates an
 * unmarked object. Grabar copies the fields into the current object, saves, and reloads the grid
 * on success. Eliminar works only on a stored item that Uso reports as unused, and only after
 * confirmation. The period read on load is passed to the account lookup.
 */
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
    /// Mantencion de los items (conItem) por ClsPresupuesto: la lista muestra los items; uno elegido se
    /// actualiza con Grabar y, si ningun comprobante lo usa (Uso), se elimina con Borrar.
    /// </summary>
    public partial class FrmItem : Office2007Form
    {
        /// <summary>
        /// Replaced by Limpiar and by each row click; only a row click sets isondatabase.
        /// </summary>
        private ClsPresupuesto unItem;
        /// <summary>
        /// Read once on load; only Periodo is used, for the account lookup.
        /// </summary>
        private ClsParametrosCon ParametrosCon;

        public FrmItem()
        {
            Load += FrmItem_Load;
            InitializeComponent();
        }

        private void FrmItem_Load(object sender, EventArgs e)
        {
            ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            ParametrosCon.Leer();
            CargaItems();
            Limpiar();
        }

        private void CargaItems()
        {
            // The connection is not opened here; SqlDataAdapter.Fill opens and closes a closed
            // connection by itself.
            var cnn = new SqlConnection(MdlVariables.StrCon);
            try
            {
                var da = new SqlDataAdapter("SELECT codigo, descripcion, cuenta, activo FROM conItem ORDER BY codigo", cnn);
                var ds = new DataSet();
                da.Fill(ds);
                // The column names codigo, descripcion, cuenta and activo are the ones the row
                // click reads.
                dgvItem.DataSource = ds.Tables[0];
            }
            catch (Exception ex)
            {
                // On error the grid keeps whatever it showed before.
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
        }

        private void Limpiar()
        {
            unItem = new ClsPresupuesto(MdlVariables.StrCon);
            TxtCodigo.Text = "";
            TxtDescripcion.Text = "";
            TxtCuenta.Text = "";
            ChkActivo.Checked = true;
            // The code can be typed only for a new item. A row click or a successful save locks
            // it.
            TxtCodigo.Enabled = true;
            TxtCodigo.Select();
        }

        private void dgvItem_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            // RowIndex -1 is the header row.
            if (e.RowIndex < 0)
                return;
            DataGridViewRow fila = dgvItem.Rows[e.RowIndex];
            unItem = new ClsPresupuesto(MdlVariables.StrCon);
            unItem.coditem = Conversions.ToString(fila.Cells["codigo"].Value);
            unItem.isondatabase = true;
            TxtCodigo.Text = unItem.coditem;
            TxtDescripcion.Text = Conversions.ToString(fila.Cells["descripcion"].Value);
            TxtCuenta.Text = Conversions.ToString(fila.Cells["cuenta"].Value);
            // Only an activo value of 1 checks the box.
            ChkActivo.Checked = Conversion.Val(fila.Cells["activo"].Value) == 1;
            TxtCodigo.Enabled = false;
            TxtDescripcion.Select();
        }

        private void TxtCuenta_ButtonCustomClick(object sender, EventArgs e)
        {
            MdlVariables.retornoString = "";
            // Sends the period, 0 and three nulls to the lookup, which leaves the chosen account
            // in retornoString.
            My.MyProject.Forms.ayuPlandeCuenta.Tag = new string[] { Conversions.ToString(ParametrosCon.Periodo), Conversions.ToString(0), null, null, null };
            My.MyProject.Forms.ayuPlandeCuenta.ShowDialog();
            My.MyProject.Forms.ayuPlandeCuenta.Dispose();
            // An empty string means nothing was chosen, so the field keeps its text.
            if (Operators.CompareString(MdlVariables.retornoString, "", false) != 0)
                TxtCuenta.Text = MdlVariables.retornoString;
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Limpiar();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            if (Conversion.Val(TxtCodigo.Text) <= 0 || TxtDescripcion.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Ingrese Código y Descripción", "Alerta");
                return;
            }
            // Val normalizes the code text, so "007" is saved as "7".
            unItem.coditem = Conversion.Val(TxtCodigo.Text).ToString();
            unItem.nomgrupo = TxtDescripcion.Text.Trim();
            unItem.ctaitem = TxtCuenta.Text.Trim();
            unItem.activo = ChkActivo.Checked ? "1" : "0";
            if (unItem.Grabar())
            {
                MdlVariables.Info_Msgbox("Item Grabado", "Grabar");
                CargaItems();
                TxtCodigo.Enabled = false;
            }
            else
            {
                MdlVariables.Alerta_Msgbox("Item no Grabado", "Alerta");
            }
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            // Only an item loaded from the grid can be deleted.
            if (!unItem.isondatabase)
                return;
            if (unItem.Uso())
            {
                MdlVariables.Alerta_Msgbox("Item en uso en Comprobantes", "Eliminar");
                return;
            }
            if (MdlVariables.PreguntaSimple_Msgbox("¿Esta Seguro?", "Eliminar") != (int)DialogResult.Yes)
                return;
            // The result of Borrar is not checked; the grid is reloaded and the form cleared
            // either way.
            unItem.Borrar();
            CargaItems();
            Limpiar();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
