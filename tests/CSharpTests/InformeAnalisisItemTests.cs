using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeAnalisisItemTests
    {
        private const int Periodo = 2103;

        private static void Linea(int numero, int linea, string cuenta, decimal debe, decimal haber, int item)
        {
            InformesContables.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, glosa_linea, item) " +
                                       "VALUES (@p0, 2, @p1, @p2, 4, @p3, @p4, @p5, @p6, 'Gasto', @p7)",
                                       Periodo, numero, linea, new DateTime(Periodo, 4, numero), cuenta, debe, haber, item);
        }

        [Fact]
        public void PorCuentaSumaLasLineasDelItem()
        {
            InformesContables.Limpiar(Periodo);
            InformesContables.Ejecutar("DELETE FROM conItem WHERE codigo = 7");
            InformesContables.Ejecutar("INSERT INTO conItem (codigo, descripcion, activo) VALUES (7, 'COMBUSTIBLE', 1)");
            InformesContables.Cuenta(Periodo, "4201001", "GASTOS GENERALES", "", "");
            Linea(1, 1, "4201001", 100m, 0m, 7);
            Linea(2, 1, "4201001", 50m, 0m, 7);
            Linea(2, 2, "1101001", 0m, 50m, 0);

            var informe = InformesContables.Cargar("AnalisisItemGasto.dll");
            informe["FECINI"] = new DateTime(Periodo, 4, 1);
            informe["FECFIN"] = new DateTime(Periodo, 4, 30);
            informe["CTAINI"] = "0";
            informe["CTAFIN"] = "99999999";
            informe["ITEMINI"] = 0;
            informe["ITEMFIN"] = 9999;
            informe["Condicion"] = 1;
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { "1", "2" }, t["Text58"]);
            Assert.Equal(new[] { "150" }, t["Text48"]);
            Assert.Equal(new[] { "150" }, t["Text84"]);
            Assert.False(t.ContainsKey("Text140"));
        }
    }
}
