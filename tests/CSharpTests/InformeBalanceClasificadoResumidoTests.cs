/*
 * Renders the summarized classified balance for March without acumulado. It checks the
 * per-classification totals, their sum, the heading, and that the accumulated column Text12 is
 * absent.
 */
using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeBalanceClasificadoResumidoTests
    {
        private const int Periodo = 2092;

        [Fact]
        public void TotalizaPorClasificacionYSinAcumuladoOcultaSuColumna()
        {
            InformesContables.PeriodoDePrueba(Periodo);
            var informe = InformesContables.Cargar("BalanceClasificadoResumido.dll");
            informe["mes"] = (short)3;
            informe["periodo"] = (short)Periodo;
            informe["unegocio"] = (short)0;
            // With acumulado at 0, the heading shows only the single month, MARZO.
            informe["acumulado"] = (short)0;
            informe["identificadorEmp"] = "Rut";
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { "DISPONIBLE", "MAQUINARIAS" }, t["Text9"]);
            // The 650 in Text13 and Text58 is 250 + 400, the two classification totals above.
            Assert.Equal(new[] { "250", "400" }, t["Text10"]);
            Assert.False(t.ContainsKey("Text12"));
            Assert.Equal(new[] { "650" }, t["Text13"]);
            Assert.Equal(new[] { "650" }, t["Text58"]);
            Assert.Equal(new[] { "MARZO, " + Periodo }, t["Text20"]);
        }
    }
}
