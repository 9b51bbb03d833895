/*
 * Opens FrmInformeResultadoAnual for March, accumulated, over the data PeriodoDePrueba prepares,
 * and prints through the viewer. It checks that the statement renders on one page, with sales and
 * cost in the operating section and nothing in the non-operating one.
 */
using System;
using System.Windows.Forms;
using Contabilidad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeEstadodeResultadosDetalladoTests
    {
        private const int Periodo = 2093;

        [Fact]
        public void ImprimeElEstadoUnaVezConSusSeccionesPorTipoDeTotal()
        {
            InformesContables.PeriodoDePrueba(Periodo);
            // Presupuesto e IFRS > Estado Resultado: FrmInformeResultadoAnual, detallado y acumulado a marzo (Informe 15).
            var informe = InformesContables.DesdeElVisor((menu, parametros) =>
            {
                var pantalla = new FrmInformeResultadoAnual();
                pantalla.Show();
                InformesContables.Control<DevComponents.Editors.IntegerInput>(pantalla, "TxtPeriodo").Value = Periodo;
                // Index 2 is the month the comment above calls marzo.
                InformesContables.Control<ComboBox>(pantalla, "CmbMes").SelectedIndex = 2;
                InformesContables.Control<CheckBox>(pantalla, "ChkAcumulado").Checked = true;
                InformesContables.Llamar(pantalla, "BtnImprimir_Click");
            });
            var t = InformesContables.Textos(informe);

            // A single rendered page is how the test checks that the statement is printed once.
            Assert.Single(informe.RenderedPages);
            // Ventas (tipo 1) y costo (tipo 2) en la seccion operacional; la no operacional queda vacia.
            Assert.Equal(new[] { "VENTAS", "COSTO DE VENTAS" }, t["Text77"]);
            Assert.Equal(new[] { "300", "-50" }, t["Text78"]);
            Assert.Equal(new[] { "INGRESOS DE EXPLOTACION", "COSTOS DE EXPLOTACION" }, t["Text89"]);
            // 250 is 300 + (-50).
            Assert.Equal(new[] { "250" }, t["Text98"]);
            Assert.False(t.ContainsKey("Text107"));
        }
    }
}
