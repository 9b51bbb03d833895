using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeBalanceGeneralTests
    {
        private const int Periodo = 2095;

        [Fact]
        public void LlevaCadaSaldoASuColumnaDeInventarioODeResultado()
        {
            InformesContables.PeriodoDePrueba(Periodo);
            var informe = InformesContables.Cargar("ConBalanceGeneral.dll");
            informe["FECINI"] = new DateTime(Periodo, 1, 1);
            informe["FECFIN"] = new DateTime(Periodo, 12, 31);
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal("Balance General", informe.ReportName);
            Assert.Equal(new[] { "1101001", "1201001", "2101001", "2301001", "4101001", "4201001" }, t["DataFuenteDeDatos1_cuenta"]);
            // Caja: debitos 1.300, creditos 50; deudor 1.250 en activo. Ventas: acreedor 300 en ganancia.
            Assert.Equal(new[] { "1.300", "400", "0", "0", "0", "50" }, t["Text6"]);
            Assert.Equal(new[] { "1.250", "400", "0", "0", "0", "0" }, t["Text21"]);
            Assert.Equal(new[] { "0", "0", "0", "0", "300", "0" }, t["Text35"]);
        }
    }
}
