using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeEstadodeResultadosDetalladoTests
    {
        private const int Periodo = 2093;

        [Fact]
        public void SeparaLasSeccionesPorTipoDeTotalYSumaElResultadoOperacional()
        {
            InformesContables.PeriodoDePrueba(Periodo);
            var informe = InformesContables.Cargar("EstadodeResultadosDetallado.dll");
            informe["mes"] = (short)3;
            informe["periodo"] = (short)Periodo;
            informe["unegocio"] = (short)0;
            informe["acumulado"] = (short)1;
            informe["identificadorEmp"] = "Rut";
            informe.Render();
            var t = InformesContables.Textos(informe);

            // Pagina 3: ventas (tipo 1) y costo (tipo 2) en la seccion operacional; la no operacional queda vacia.
            Assert.Equal(new[] { "VENTAS", "COSTO DE VENTAS" }, t["Text77"]);
            Assert.Equal(new[] { "300", "-50" }, t["Text78"]);
            Assert.Equal(new[] { "INGRESOS DE EXPLOTACION", "COSTOS DE EXPLOTACION" }, t["Text89"]);
            Assert.Equal(new[] { "250" }, t["Text98"]);
            Assert.False(t.ContainsKey("Text107"));
        }
    }
}
