/*
 * Edits the twelve monthly budget amounts stored in one preValores row, which is keyed by period,
 * group, item and business unit, with one grid row per month. Load reads the period and fills the
 * item and unit lists. Picking a group or committing an item calls Leer, which zeroes the grid and
 * then loads the stored row. Grabar writes all twelve cells back as an update or an insert. Leer
 * and Grabar both get the four key parameters from Comando, and both rely on grid row i matching
 * Columnas[i].
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Valores del presupuesto: los doce montos presupuestados (enepres ... dicpres de preValores) de un grupo, item y
    /// unidad de negocio del periodo. FrmPresupuestoValoresReales llena las columnas reales de las mismas filas.
    /// </summary>
    public partial class FrmPresupuestoValores : DevComponents.DotNetBar.Office2007Form
    {
        /// <summary>
        /// The order matches the grid rows and the SELECT column list, so reader column i and grid
        /// row i are always the same month.
        /// </summary>
        private static readonly string[] Columnas = { "enepres", "febpres", "marpres", "abrpres", "maypres", "junpres", "julpres", "agopres", "seppres", "octpres", "novpres", "dicpres" };
        private static readonly string[] Meses = { "ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE" };

        public FrmPresupuestoValores()
        {
            Load += FrmPresupuestoValores_Load;
            InitializeComponent();
            DgvValores.Columns.Add("mes", "Mes");
            DgvValores.Columns.Add("presupuesto", "Presupuesto");
            DgvValores.Columns["mes"].ReadOnly = true;
            DgvValores.Columns["presupuesto"].DefaultCellStyle.Format = "N0";
            // Every cell starts at 0, and there are always exactly twelve rows, which Leer and
            // Grabar index from 0 to 11.
            foreach (string mes in Meses)
                DgvValores.Rows.Add(mes, 0m);
        }

        private void FrmPresupuestoValores_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            TxtPeriodo.Value = parametros.Periodo;
            ListasInforme.Items(CmbItem, "SIN ITEM");
            ListasInforme.Unidades(CmbUniNeg, "SIN UNIDAD");
        }

        private void BtnGrupo_Click(object sender, EventArgs e)
        {
            var ayuda = new ayuGrupoPresupuesto();
            ayuda.Tag = new Dictionary<string, string> { { "Periodo", Conversions.ToString(TxtPeriodo.Value) } };
            // The result is reset before the dialog opens, so a dialog closed without a choice
            // leaves 0 and nothing changes.
            MdlVariables.retornoInteger = 0;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0)
            {
                TxtGrupo.Text = Conversions.ToString(MdlVariables.retornoInteger);
                // Calling the Leave handler directly reuses its name lookup and grid reload.
                TxtGrupo_Leave(sender, e);
            }
        }

        private void TxtGrupo_Leave(object sender, EventArgs e)
        {
            var grupo = new ClsPresupuesto(MdlVariables.StrCon);
            grupo.periodo = Conversions.ToString(TxtPeriodo.Value);
            grupo.codigo = TxtGrupo.Text;
            // IsNumeric is tested first, so LeerGrupo only runs for numeric text. An empty name
            // marks the group as not found, and BtnGuardar_Click checks for that.
            TxtNombreGrupo.Text = Versioned.IsNumeric(TxtGrupo.Text) && grupo.LeerGrupo() ? grupo.nomgrupo : "";
            Leer();
        }

        private void CmbItem_SelectionChangeCommitted(object sender, EventArgs e)
        {
            Leer();
        }

        private SqlCommand Comando(string sql, SqlConnection cnn)
        {
            var cmd = new SqlCommand(sql, cnn);
            cmd.Parameters.AddWithValue("@periodo", TxtPeriodo.Value);
            cmd.Parameters.AddWithValue("@grupo", Conversions.ToInteger(TxtGrupo.Text));
            cmd.Parameters.AddWithValue("@item", Conversions.ToInteger(CmbItem.SelectedValue ?? 0));
            cmd.Parameters.AddWithValue("@unineg", Conversions.ToInteger(CmbUniNeg.SelectedValue ?? 0));
            return cmd;
        }

        /// <summary>Los montos guardados del grupo, item y unidad (ceros si no hay fila).</summary>
        public void Leer()
        {
            // Zeroing first means a missing row or an invalid group shows zeros instead of the
            // previous group's amounts.
            for (int i = 0; i < 12; i++)
                DgvValores.Rows[i].Cells["presupuesto"].Value = 0m;
            if (!Versioned.IsNumeric(TxtGrupo.Text))
                return;
            using (var cnn = new SqlConnection(MdlVariables.StrCon))
            {
                cnn.Open();
                var dr = Comando("SELECT " + string.Join(", ", Columnas) + " FROM preValores WHERE periodo = @periodo AND grupo = @grupo AND item = @item AND unineg = @unineg", cnn).ExecuteReader();
                if (dr.Read())
                {
                    // A NULL column shows as 0.
                    for (int i = 0; i < 12; i++)
                        DgvValores.Rows[i].Cells["presupuesto"].Value = Convert.IsDBNull(dr[i]) ? 0m : Conversions.ToDecimal(dr[i]);
                }

                dr.Close();
            }
        }

        /// <summary>Guarda los doce montos: actualiza la fila del grupo, item y unidad o la crea.</summary>
        public bool Grabar()
        {
            string asignar = "";
            string valores = "";
            for (int i = 0; i < 12; i++)
            {
                // For example, i = 0 gives "enepres = @enepres" and i = 1 appends ", febpres =
                // @febpres". Every valores entry, including the first, starts with a comma because
                // it follows @unineg in VALUES.
                asignar += (i > 0 ? ", " : "") + Columnas[i] + " = @" + Columnas[i];
                valores += ", @" + Columnas[i];
            }

            string consulta = "IF EXISTS(SELECT 1 FROM preValores WHERE periodo = @periodo AND grupo = @grupo AND item = @item AND unineg = @unineg)";
            consulta += " UPDATE preValores SET " + asignar + " WHERE periodo = @periodo AND grupo = @grupo AND item = @item AND unineg = @unineg";
            consulta += " ELSE INSERT INTO preValores (periodo, grupo, item, unineg, " + string.Join(", ", Columnas) + ")";
            consulta += " VALUES (@periodo, @grupo, @item, @unineg" + valores + ")";
            try
            {
                using (var cnn = new SqlConnection(MdlVariables.StrCon))
                {
                    cnn.Open();
                    var cmd = Comando(consulta, cnn);
                    // A null cell is saved as 0.
                    for (int i = 0; i < 12; i++)
                        cmd.Parameters.AddWithValue("@" + Columnas[i], Conversions.ToDecimal(DgvValores.Rows[i].Cells["presupuesto"].Value ?? 0m));
                    cmd.ExecuteNonQuery();
                }

                return true;
            }
            catch (Exception ex)
            {
                // Connection or command errors are shown here, and the method returns false so the
                // caller skips the success message.
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
                return false;
            }
        }

        private void BtnGuardar_Click(object sender, EventArgs e)
        {
            // Saving needs numeric group text whose name lookup succeeded.
            if (!Versioned.IsNumeric(TxtGrupo.Text) || TxtNombreGrupo.Text == "")
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar un grupo del periodo", "Alerta");
                return;
            }

            if (Grabar())
                MdlVariables.Info_Msgbox("Presupuesto guardado", "Información");
        }
    }
}
