/*
 * Shows twelve month checkboxes for the year in TxtAño and moves their state to and from
 * ClsParametrosCon, where a checked month is closed. Each change of year reloads the flags through
 * Leer and overwrites the checkboxes, so unsaved marks are lost. Grabar saves the checkboxes under
 * the year shown at that moment.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Abre y cierra los meses de un año (ConPeriodos por ClsParametrosCon.Leer_Periodo /
    /// Grabar_Periodo). Un mes marcado esta cerrado: no se graban ni eliminan comprobantes en el.
    /// </summary>
    public partial class FrmAbreCierraMes : DevComponents.DotNetBar.Office2007Form
    {
        private ClsParametrosCon Parametros;
        /// <summary>
        /// Index 0 is January and 11 is December; Leer pairs this array by position with
        /// mes01..mes12, so the two orders must match.
        /// </summary>
        private CheckBox[] Meses;

        public FrmAbreCierraMes()
        {
            Load += FrmAbreCierraMes_Load;
            InitializeComponent();
            Meses = new CheckBox[] { ChkMes01, ChkMes02, ChkMes03, ChkMes04, ChkMes05, ChkMes06,
                                     ChkMes07, ChkMes08, ChkMes09, ChkMes10, ChkMes11, ChkMes12 };
        }

        private void FrmAbreCierraMes_Load(object sender, EventArgs e)
        {
            Parametros = new ClsParametrosCon(MdlVariables.StrCon);
            Parametros.Leer();
            // A Periodo of 0 or less falls back to the calendar year, for example Periodo 0 during
            // 2024 shows 2024. If this assignment changes the value, ValueChanged already runs
            // Leer; the next call covers an unchanged value.
            TxtAño.Value = Parametros.Periodo > 0 ? Parametros.Periodo : DateTime.Today.Year;
            Leer();
        }

        /// <summary>Lee los meses del año (un año sin fila queda con todos sus meses abiertos).</summary>
        private void Leer()
        {
            Parametros.agno = TxtAño.Value.ToString();
            // Cleared first so that a year for which Leer_Periodo finds no row shows every month
            // open, instead of keeping the previous year's flags.
            Parametros.mes01 = false; Parametros.mes02 = false; Parametros.mes03 = false; Parametros.mes04 = false;
            Parametros.mes05 = false; Parametros.mes06 = false; Parametros.mes07 = false; Parametros.mes08 = false;
            Parametros.mes09 = false; Parametros.mes10 = false; Parametros.mes11 = false; Parametros.mes12 = false;
            Parametros.Leer_Periodo();
            bool[] cerrados = { Parametros.mes01, Parametros.mes02, Parametros.mes03, Parametros.mes04, Parametros.mes05, Parametros.mes06,
                                Parametros.mes07, Parametros.mes08, Parametros.mes09, Parametros.mes10, Parametros.mes11, Parametros.mes12 };
            for (int i = 0; i < 12; i++)
                Meses[i].Checked = cerrados[i];
        }

        private bool Grabar()
        {
            Parametros.agno = TxtAño.Value.ToString();
            Parametros.mes01 = ChkMes01.Checked; Parametros.mes02 = ChkMes02.Checked; Parametros.mes03 = ChkMes03.Checked;
            Parametros.mes04 = ChkMes04.Checked; Parametros.mes05 = ChkMes05.Checked; Parametros.mes06 = ChkMes06.Checked;
            Parametros.mes07 = ChkMes07.Checked; Parametros.mes08 = ChkMes08.Checked; Parametros.mes09 = ChkMes09.Checked;
            Parametros.mes10 = ChkMes10.Checked; Parametros.mes11 = ChkMes11.Checked; Parametros.mes12 = ChkMes12.Checked;
            return Parametros.Grabar_Periodo();
        }

        private void TxtAño_ValueChanged(object sender, EventArgs e)
        {
            // Null until Load creates it, so a ValueChanged raised before Load does nothing.
            if (Parametros != null)
                Leer();
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            // The message appears only when Grabar_Periodo returns true; on false nothing is shown
            // here.
            if (Grabar())
                MdlVariables.Info_Msgbox("Periodo " + TxtAño.Value.ToString() + " Grabado", "Información");
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            // Closes without saving; checkbox changes not yet recorded are discarded.
            Close();
        }
    }
}
