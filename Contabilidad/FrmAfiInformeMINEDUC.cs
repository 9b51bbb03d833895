using System;
using System.Data;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Planilla de inventario MINEDUC: periodo, grupo de activos (afiGrupo, 0 todos) y unidad de
    /// negocio (CmbUninegActivo) para FrmMenuPrincipal.ImprimirDocumento(5), que lee el periodo y
    /// el grupo de MdlVariables.periodoInforme / grupoInforme y la unidad de este combo, y llena el
    /// formato 'planillaInventarioMineduc' (ConFormatos) con ClsAfiBienes.DS_PlanillaInventarioMINEDUC.
    /// </summary>
    public partial class FrmAfiInformeMINEDUC : DevComponents.DotNetBar.Office2007Form
    {
        public FrmAfiInformeMINEDUC()
        {
            Load += FrmAfiInformeMINEDUC_Load;
            InitializeComponent();
        }

        private void FrmAfiInformeMINEDUC_Load(object sender, EventArgs e)
        {
            ClsParametrosCon parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            TxtPeriodo.Value = parametros.Periodo > 0 ? parametros.Periodo : DateTime.Today.Year;
            BD bd = new BD(MdlVariables.StrCon);
            bd.SetSentencia("SELECT 0 AS id, 'TODOS' AS nombre UNION SELECT id, nombre FROM afiGrupo ORDER BY id");
            CmbGrupo.DataSource = bd.ObtenerDataset().Tables[0];
            CmbGrupo.DisplayMember = "nombre";
            CmbGrupo.ValueMember = "id";
            ListasInforme.Unidades(CmbUninegActivo, "TODAS");
        }

        private void BtnImprimir_Click(object sender, EventArgs e)
        {
            MdlVariables.periodoInforme = TxtPeriodo.Value;
            MdlVariables.grupoInforme = Conversions.ToInteger(CmbGrupo.SelectedValue ?? 0);
            My.MyProject.Forms.FrmMenuPrincipal.ImprimirDocumento(5);
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
