using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Grupos de los estados IFRS (ConResultadoIfrsEnc) de un tipo (1 resultado, 2 patrimonio, 3 flujo de efectivo):
    /// codigo, descripcion, nota (idConcepto) y flujo, con las cuentas IFRS que suma cada grupo (ConResultadoIfrsDet).
    /// TotalGrupo calcula los totales de los grupos desde los comprobantes (ConResultadoIfrValores), que
    /// ClsComprobante.Ds_PlantillaEstadoResultado entrega a la plantilla del estado.
    /// </summary>
    public partial class FrmGruposIfrs : DevComponents.DotNetBar.Office2007Form
    {
        private DataTable grupos;
        private DataTable cuentas;
        private object grupoCuentas;

        public FrmGruposIfrs()
        {
            Load += FrmGruposIfrs_Load;
            InitializeComponent();
        }

        private void FrmGruposIfrs_Load(object sender, EventArgs e)
        {
            CmbTipo.Items.AddRange(new object[] { "Estado de Resultados", "Estado de Patrimonio", "Flujo de Efectivo" });
            CmbTipo.SelectedIndex = 0;
        }

        private int Tipo()
        {
            return CmbTipo.SelectedIndex + 1;
        }

        private DataTable Consultar(string sql, SqlConnection cnn)
        {
            var tabla = new DataTable();
            var da = new SqlDataAdapter(sql, cnn);
            da.SelectCommand.Parameters.AddWithValue("@tipo", Tipo());
            da.Fill(tabla);
            return tabla;
        }

        private void CmbTipo_SelectedIndexChanged(object sender, EventArgs e)
        {
            grupoCuentas = null;
            DgvCuentas.Rows.Clear();
            using (var cnn = new SqlConnection(MdlVariables.StrCon))
            {
                cnn.Open();
                grupos = Consultar("SELECT codigo, descripcion, ISNULL(idConcepto, 0) AS idConcepto, ISNULL(flujo, 0) AS flujo FROM ConResultadoIfrsEnc WHERE tipo = @tipo ORDER BY codigo", cnn);
                cuentas = Consultar("SELECT d.codigo, d.cuenta, i.descripcion FROM ConResultadoIfrsDet d LEFT JOIN conPlanIFRS i ON i.cuenta = d.cuenta AND i.periodo = (SELECT MAX(periodo) FROM conPlanIFRS) WHERE d.tipo = @tipo ORDER BY d.codigo, d.cuenta", cnn);
            }

            DgvGrupos.Rows.Clear();
            foreach (DataRow fila in grupos.Rows)
                DgvGrupos.Rows.Add(fila.ItemArray);
            DgvGrupos_SelectionChanged(sender, e);
        }

        private void DgvGrupos_SelectionChanged(object sender, EventArgs e)
        {
            // Mono elige la fila por su encabezado sin mover CurrentRow: vale la fila seleccionada.
            DataGridViewRow filaGrupo = DgvGrupos.SelectedRows.Count > 0 ? DgvGrupos.SelectedRows[0] : DgvGrupos.CurrentRow;
            object valor = filaGrupo != null ? filaGrupo.Cells["codigo"].Value : (grupos != null && grupos.Rows.Count > 0 ? grupos.Rows[0]["codigo"] : null);
            if (cuentas == null || !Versioned.IsNumeric(valor))
                return;
            int codigo = Conversions.ToInteger(valor);
            // Las cuentas del grupo van a la grilla sin enlace (como los grupos): la grilla enlazada de Mono duplica o pierde
            // la fila nueva que se digita y termina el programa con Tab; PasarCuentas las devuelve a la tabla.
            PasarCuentas();
            grupoCuentas = codigo;
            DgvCuentas.Rows.Clear();
            foreach (DataRow fila in cuentas.Select("codigo = " + codigo.ToString(), "cuenta"))
                DgvCuentas.Rows.Add(fila["cuenta"], fila["descripcion"]);
        }

        /// <summary>Deja en la tabla de cuentas las filas de la grilla del grupo que muestra.</summary>
        private void PasarCuentas()
        {
            DgvCuentas.EndEdit();
            if (grupoCuentas == null)
                return;
            foreach (DataRow fila in cuentas.Select("codigo = " + grupoCuentas.ToString()))
                fila.Delete();
            foreach (DataGridViewRow fila in DgvCuentas.Rows)
                if (!fila.IsNewRow)
                    cuentas.Rows.Add(grupoCuentas, fila.Cells["cuenta"].Value, fila.Cells["descripcion"].Value);
        }

        /// <summary>Reemplaza los grupos del tipo y sus cuentas por los de las grillas.</summary>
        public bool Grabar()
        {
            DgvGrupos.EndEdit();
            PasarCuentas();
            SqlTransaction tran = null;
            try
            {
                using (var cnn = new SqlConnection(MdlVariables.StrCon))
                {
                    cnn.Open();
                    tran = cnn.BeginTransaction();
                    foreach (string sql in new[] { "DELETE FROM ConResultadoIfrsEnc WHERE tipo = @tipo", "DELETE FROM ConResultadoIfrsDet WHERE tipo = @tipo" })
                    {
                        var cmd = new SqlCommand(sql, cnn, tran);
                        cmd.Parameters.AddWithValue("@tipo", Tipo());
                        cmd.ExecuteNonQuery();
                    }

                    // Las filas sin codigo numerico (y las cuentas en blanco) quedan fuera, como en DgvGrupos_SelectionChanged.
                    foreach (DataGridViewRow fila in DgvGrupos.Rows)
                    {
                        if (!Versioned.IsNumeric(fila.Cells["codigo"].Value))
                            continue;
                        var cmd = new SqlCommand("INSERT INTO ConResultadoIfrsEnc (tipo, codigo, descripcion, idConcepto, flujo) VALUES (@tipo, @codigo, @descripcion, @idConcepto, @flujo)", cnn, tran);
                        cmd.Parameters.AddWithValue("@tipo", Tipo());
                        cmd.Parameters.AddWithValue("@codigo", Conversions.ToInteger(fila.Cells["codigo"].Value));
                        cmd.Parameters.AddWithValue("@descripcion", Convert.ToString(fila.Cells["descripcion"].Value));
                        cmd.Parameters.AddWithValue("@idConcepto", Conversions.ToInteger(fila.Cells["idConcepto"].Value));
                        cmd.Parameters.AddWithValue("@flujo", Conversions.ToInteger(fila.Cells["flujo"].Value));
                        cmd.ExecuteNonQuery();
                    }

                    foreach (DataRow fila in cuentas.Select("", "", DataViewRowState.CurrentRows))
                    {
                        if (!Versioned.IsNumeric(fila["codigo"]) || Convert.ToString(fila["cuenta"]).Trim() == "")
                            continue;
                        var cmd = new SqlCommand("INSERT INTO ConResultadoIfrsDet (tipo, codigo, cuenta) VALUES (@tipo, @codigo, @cuenta)", cnn, tran);
                        cmd.Parameters.AddWithValue("@tipo", Tipo());
                        cmd.Parameters.AddWithValue("@codigo", Conversions.ToInteger(fila["codigo"]));
                        cmd.Parameters.AddWithValue("@cuenta", Conversions.ToString(fila["cuenta"]).Trim());
                        cmd.ExecuteNonQuery();
                    }

                    tran.Commit();
                }

                return true;
            }
            catch (Exception ex)
            {
                if (tran != null && tran.Connection != null)
                    tran.Rollback();
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
                return false;
            }
        }

        private void BtnGuardar_Click(object sender, EventArgs e)
        {
            if (Grabar())
                MdlVariables.Info_Msgbox("Grupos guardados", "Información");
        }

        /// <summary>
        /// Totales de los grupos del tipo: lo movido en las cuentas de la empresa cuya cuenta IFRS (conPlanCuentas.Ifrs)
        /// es del grupo, de los meses 0 a mes del periodo (valor) y del periodo anterior (valor2); los resultados como
        /// haber - debe, los demas como debe - haber. Clasificacion 0 toma todos los comprobantes, 1 o 2 los tributarios
        /// o IFRS y los de ambas (0).
        /// </summary>
        public void TotalGrupo(int tipo, int periodo, int mes, int clasificacion)
        {
            string signo = tipo == 1 ? "c.haber - c.debe" : "c.debe - c.haber";
            string consulta = "DELETE FROM ConResultadoIfrValores WHERE tipoConcepto = @tipo;";
            consulta += " INSERT INTO ConResultadoIfrValores (tipoConcepto, idConcepto, valor, valor2)";
            consulta += " SELECT e.tipo, e.codigo,";
            consulta += " ISNULL(SUM(CASE WHEN c.periodo = @periodo THEN " + signo + " ELSE 0 END), 0),";
            consulta += " ISNULL(SUM(CASE WHEN c.periodo = @periodo - 1 THEN " + signo + " ELSE 0 END), 0)";
            consulta += " FROM ConResultadoIfrsEnc e";
            consulta += " LEFT JOIN ConResultadoIfrsDet d ON d.tipo = e.tipo AND d.codigo = e.codigo";
            consulta += " LEFT JOIN conPlanCuentas p ON p.Ifrs = d.cuenta AND p.periodo IN (@periodo, @periodo - 1)";
            consulta += " LEFT JOIN conComprobantes c ON c.periodo = p.periodo AND c.cuenta = p.cuenta AND c.mes <= @mes";
            consulta += " AND (@clasificacion = 0 OR ISNULL(c.clasificacion, 0) IN (0, @clasificacion))";
            consulta += " WHERE e.tipo = @tipo GROUP BY e.tipo, e.codigo";
            using (var cnn = new SqlConnection(MdlVariables.StrCon))
            {
                cnn.Open();
                var cmd = new SqlCommand(consulta, cnn);
                cmd.Parameters.AddWithValue("@tipo", tipo);
                cmd.Parameters.AddWithValue("@periodo", periodo);
                cmd.Parameters.AddWithValue("@mes", mes);
                cmd.Parameters.AddWithValue("@clasificacion", clasificacion);
                cmd.ExecuteNonQuery();
            }
        }
    }
}
