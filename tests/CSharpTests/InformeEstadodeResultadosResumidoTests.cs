/*
 * Renders the summarized results statement directly for March, accumulated, over the
 * PeriodoDePrueba data. It checks each results account, the operating total and the Resumido
 * label.
 */
using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeEstadodeResultadosResumidoTests
    {
        private const int Periodo = 2094;

        [Fact]
        public void TotalizaCadaCuentaDeResultadosYElResultadoOperacional()
        {
            InformesContables.PeriodoDePrueba(Periodo);
            var informe = InformesContables.Cargar("EstadodeResultadosResumido.dll");
            informe["mes"] = (short)3;
            informe["periodo"] = (short)Periodo;
            informe["unegocio"] = (short)0;
            informe["acumulado"] = (short)1;
            informe["identificadorEmp"] = "Rut";
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { "VENTAS", "COSTO DE VENTAS" }, t["Text9"]);
            Assert.Equal(new[] { "300", "-50" }, t["Text10"]);
            // 300 + (-50) = 250, the same figures the detailed statement test expects.
            Assert.Equal(new[] { "250" }, t["Text98"]);
            Assert.Equal(new[] { "Resumido" }, t["Text6"]);
        }
    }
}
