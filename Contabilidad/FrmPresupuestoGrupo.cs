/*
 * Edits one budget group of a period in preGrupos. A code chosen in ayuGrupoPresupuesto, or typed
 * and left, loads the group through ClsPresupuesto.LeerGrupo into the fields. Guardar checks the
 * code and description, then writes the group with a single batch that updates the existing row or
 * inserts a new one. The help dialog hands back its choice through MdlVariables.retornoInteger.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Grupos de presupuesto (preGrupos) del periodo: codigo, descripcion, cuenta contable (cuyos movimientos son el
    /// real del grupo), item, unidad de negocio y activo. ClsPresupuesto.LeerGrupo lee el grupo; Grabar lo guarda.
    /// </summary>
    public partial class FrmPresupuestoGrupo : DevComponents.DotNetBar.Office2007Form
    {
        public FrmPresupuestoGrupo()
        {
            Load += FrmPresupuestoGrupo_Load;
            InitializeComponent();
        }

        private void FrmPresupuestoGrupo_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            TxtPeriodo.Value = parametros.Periodo;
            ListasInforme.Items(CmbItem, "SIN ITEM");
            ListasInforme.Unidades(CmbUniNeg, "SIN UNIDAD");
        }

        private void BtnBuscar_Click(object sender, EventArgs e)
        {
            var ayuda = new ayuGrupoPresupuesto();
            ayuda.Tag = new Dictionary<string, string> { { "Periodo", Conversions.ToString(TxtPeriodo.Value) } };
            // Reset to 0 so that closing the help without a choice leaves the code field as it
            // was; a code of 0 is read as no choice.
            MdlVariables.retornoInteger = 0;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0)
            {
                TxtCodigo.Text = Conversions.ToString(MdlVariables.retornoInteger);
                // Calls the Leave handler directly so that the chosen group loads without moving
                // focus.
                TxtCodigo_Leave(sender, e);
            }
        }

        private void TxtCodigo_Leave(object sender, EventArgs e)
        {
            // Non-numeric text skips the lookup. A code that is not found also leaves the fields
            // showing the previous group.
            if (!Versioned.IsNumeric(TxtCodigo.Text))
                return;
            var grupo = new ClsPresupuesto(MdlVariables.StrCon);
            grupo.periodo = Conversions.ToString(TxtPeriodo.Value);
            grupo.codigo = TxtCodigo.Text;
            if (grupo.LeerGrupo())
            {
                TxtDescripcion.Text = grupo.nomgrupo;
                TxtCuenta.Text = grupo.ctaitem;
                // Prefixing "0" turns empty text into 0 before conversion, e.g. "" gives "0" and
                // 0, and "1" gives "01" and 1.
                ChkActivo.Checked = Conversions.ToInteger("0" + grupo.activo) == 1;
                CmbItem.SelectedValue = Conversions.ToInteger("0" + grupo.item);
                CmbUniNeg.SelectedValue = Conversions.ToInteger("0" + grupo.unineg);
            }
        }

        /// <summary>Actualiza el grupo del periodo o lo crea.</summary>
        public bool Grabar()
        {
            // The existence check and the write run in one batch. An update stamps logmod and
            // fecmod, an insert stamps loging and fecing, both with login_id and the server's
            // GETDATE().
            string consulta = "IF EXISTS(SELECT 1 FROM preGrupos WHERE periodo = @periodo AND codigo = @codigo)";
            consulta += " UPDATE preGrupos SET descripcion = @descripcion, cuenta = @cuenta, activo = @activo, item = @item, unineg = @unineg, logmod = @login, fecmod = GETDATE()";
            consulta += " WHERE periodo = @periodo AND codigo = @codigo";
            consulta += " ELSE INSERT INTO preGrupos (periodo, codigo, descripcion, cuenta, activo, item, unineg, loging, fecing)";
            consulta += " VALUES (@periodo, @codigo, @descripcion, @cuenta, @activo, @item, @unineg, @login, GETDATE())";
            try
            {
                using (var cnn = new SqlConnection(MdlVariables.StrCon))
                {
                    cnn.Open();
                    var cmd = new SqlCommand(consulta, cnn);
                    cmd.Parameters.AddWithValue("@periodo", TxtPeriodo.Value);
                    // The code passed the IsNumeric check in BtnGuardar_Click before Grabar is
                    // called.
                    cmd.Parameters.AddWithValue("@codigo", Conversions.ToInteger(TxtCodigo.Text));
                    cmd.Parameters.AddWithValue("@descripcion", TxtDescripcion.Text);
                    cmd.Parameters.AddWithValue("@cuenta", TxtCuenta.Text);
                    cmd.Parameters.AddWithValue("@activo", ChkActivo.Checked ? 1 : 0);
                    // With no selection SelectedValue is null, which is stored as 0.
                    cmd.Parameters.AddWithValue("@item", Conversions.ToInteger(CmbItem.SelectedValue ?? 0));
                    cmd.Parameters.AddWithValue("@unineg", Conversions.ToInteger(CmbUniNeg.SelectedValue ?? 0));
                    cmd.Parameters.AddWithValue("@login", MdlVariables.login_id);
                    cmd.ExecuteNonQuery();
                }

                return true;
            }
            catch (Exception ex)
            {
                // Any connection or SQL error is shown here, and false stops the "Grupo guardado"
                // message.
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
                return false;
            }
        }

        private void BtnGuardar_Click(object sender, EventArgs e)
        {
            // The description must be non-empty after trimming, but Grabar stores
            // TxtDescripcion.Text without trimming.
            if (!Versioned.IsNumeric(TxtCodigo.Text) || TxtDescripcion.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar el codigo y la descripcion del grupo", "Alerta");
                return;
            }

            if (Grabar())
                MdlVariables.Info_Msgbox("Grupo guardado", "Información");
        }
    }
}
