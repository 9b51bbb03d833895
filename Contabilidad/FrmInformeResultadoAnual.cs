using System;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Estado de resultados (Informe 13 a 16): mes, periodo, unidad de negocio, acumulado y detallado o resumido.
    /// Con Tag 1 la misma pantalla pide el balance clasificado (Informe 17 a 20), que lee los mismos datos.
    /// </summary>
    public partial class FrmInformeResultadoAnual : DevComponents.DotNetBar.Office2007Form
    {
        public FrmInformeResultadoAnual()
        {
            Load += FrmInformeResultadoAnual_Load;
            InitializeComponent();
        }

        private void FrmInformeResultadoAnual_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            TxtPeriodo.Value = parametros.Periodo;
            ListasInforme.Meses(CmbMes, parametros.Mes);
            ListasInforme.Unidades(CmbUniNeg, "TODAS");
            if (EsBalance())
                Text = "Balance Clasificado";
        }

        private bool EsBalance()
        {
            return Tag != null && Conversions.ToInteger(Tag) == 1;
        }

        /// <summary>Los datos que Informe lee: mes, periodo, unidad de negocio (0 todas) y acumulado (1 de enero al mes).</summary>
        public string[] Datos()
        {
            return new string[] {
                Conversions.ToString(CmbMes.SelectedIndex + 1),
                Conversions.ToString(TxtPeriodo.Value),
                Conversions.ToString(CmbUniNeg.SelectedValue ?? 0),
                ChkAcumulado.Checked ? "1" : "0" };
        }

        /// <summary>13/14 (15/16 sin decimales) detallado/resumido; el balance clasificado 17/18 (19/20).</summary>
        public int NumeroInforme()
        {
            int informe = EsBalance() ? 17 : 13;
            if (!MdlVariables.panama)
                informe += 2;
            if (OptResumido.Checked)
                informe += 1;
            return informe;
        }

        private void BtnImprimir_Click(object sender, EventArgs e)
        {
            if (CmbMes.SelectedIndex < 0)
            {
                MdlVariables.Alerta_Msgbox("Debe seleccionar el mes", "Alerta");
                return;
            }

            My.MyProject.Forms.FrmMenuPrincipal.Informe(NumeroInforme(), this, Datos());
        }
    }
}
