using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeAnalisisCtaCteTests
    {
        private const int Periodo = 2096;

        private static void Linea(int numero, int linea, string cuenta, int ctacte, long documento, decimal debe, decimal haber)
        {
            InformesContables.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, glosa_linea, ctacte, tipo_docto, num_docto, uni_negocio) " +
                "VALUES (@p0, 3, @p1, @p2, 2, @p3, @p4, @p5, @p6, 'Prueba', @p7, 33, @p8, 0)", Periodo, numero, linea, new DateTime(Periodo, 2, numero), cuenta, debe, haber, ctacte, documento);
        }

        [Fact]
        public void MuestraPorCuentaLosMovimientosDeLosDocumentosConSaldo()
        {
            InformesContables.Limpiar(Periodo);
            Linea(1, 1, "1104001", 44444444, 15, 1190m, 0m);
            Linea(2, 1, "1104001", 44444444, 15, 0m, 500m);
            Linea(3, 1, "1104001", 44444444, 16, 300m, 0m);
            Linea(4, 1, "1104001", 44444444, 16, 0m, 300m);

            var informe = InformesContables.Cargar("ConAnalisisCtaCte.dll");
            informe["FECINI"] = new DateTime(Periodo, 2, 1);
            informe["FECFIN"] = new DateTime(Periodo, 2, 28);
            informe["SoloSaldo"] = true;
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { "1.190" }, t["Text250"]);
            Assert.Equal(new[] { "500" }, t["Text251"]);
        }
    }
}
