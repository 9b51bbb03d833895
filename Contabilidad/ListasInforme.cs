using System.Data;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>
    /// Listas que llenan los combos de las pantallas de informes: los doce meses (ClsParametrosCon.CargarMeses) y las
    /// unidades de negocio (UniNeg.Carga_Combo), con una primera fila "TODAS" (0, o -1 donde 0 es "sin unidad") cuando el
    /// informe la acepta, los items y las sucursales.
    /// </summary>
    internal static class ListasInforme
    {
        public static void Meses(ComboBox cmb, int mes)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            cmb.DataSource = parametros.CargarMeses().Tables[0];
            cmb.DisplayMember = "DESCRIPCION";
            cmb.ValueMember = "MES";
            if (mes >= 1 && mes <= 12)
                cmb.SelectedIndex = mes - 1;
        }

        public static void Unidades(ComboBox cmb, string todas, int valorTodas = 0)
        {
            var unidad = new UniNeg(MdlVariables.StrCon);
            unidad.Carga_Combo(cmb);
            var tabla = cmb.DataSource as DataTable;
            if (tabla != null && todas != null)
            {
                DataRow fila = tabla.NewRow();
                fila["idunineg"] = valorTodas;
                fila["descripcion"] = todas;
                tabla.Rows.InsertAt(fila, 0);
                cmb.SelectedIndex = 0;
            }
        }

        /// <summary>Los items de gasto (conItem) con la fila 0 ("TODOS", o "SIN ITEM" al ingresar).</summary>
        public static void Items(ComboBox cmb, string todos = "TODOS")
        {
            var bd = new BD(MdlVariables.StrCon);
            bd.SetSentencia("SELECT 0 AS codigo, '" + todos + "' AS descripcion UNION SELECT codigo, descripcion FROM conItem ORDER BY codigo");
            cmb.DataSource = bd.ObtenerDataset().Tables[0];
            cmb.DisplayMember = "descripcion";
            cmb.ValueMember = "codigo";
        }

        /// <summary>Las sucursales (priSucursales) con la fila 0 "TODAS".</summary>
        public static void Sucursales(ComboBox cmb)
        {
            var bd = new BD(MdlVariables.StrCon);
            bd.SetSentencia("SELECT 0 AS codsuc, 'TODAS' AS nomsuc UNION SELECT codsuc, nomsuc FROM priSucursales ORDER BY codsuc");
            cmb.DataSource = bd.ObtenerDataset().Tables[0];
            cmb.DisplayMember = "nomsuc";
            cmb.ValueMember = "codsuc";
        }
    }
}
