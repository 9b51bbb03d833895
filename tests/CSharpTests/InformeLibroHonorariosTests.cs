using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeLibroHonorariosTests
    {
        private const int Periodo = 2095;

        private static void Boleta(int tipo, long numero, int mes, decimal bruto, decimal retencion)
        {
            InformesContables.Ejecutar("INSERT INTO honEncabezado (origen, rut, tipo, numero, mes, periodo, tipohonorario, fecha_ing, monto_total, monto_retencion, unidad_negocio) " +
                "VALUES (0, 33333333, @p0, @p1, @p2, @p3, 1, @p4, @p5, @p6, 0)", tipo, numero, mes, Periodo, new DateTime(Periodo, mes, 10), bruto, retencion);
        }

        [Fact]
        public void TotalizaBrutoRetencionYLiquidoPorMesYTipoDeBoleta()
        {
            InformesContables.Ejecutar("DELETE FROM honEncabezado WHERE periodo = @p0", Periodo);
            InformesContables.Ejecutar("DELETE FROM conCtacte WHERE rutcte = 33333333");
            InformesContables.Ejecutar("INSERT INTO conCtacte (rutcte, digcte, nomcte) VALUES (33333333, '3', 'PROFESIONAL TRES')");
            Boleta(2, 1, 3, 100000m, 13750m);
            Boleta(2, 2, 3, 50000m, 6875m);
            Boleta(1, 9, 4, 20000m, 2750m);

            var informe = InformesContables.Cargar("ConLibroHonorarios.dll");
            informe["FECINI"] = new DateTime(Periodo, 3, 1);
            informe["FECFIN"] = new DateTime(Periodo, 3, 31);
            informe["identificadorEmp"] = "Rut";
            informe["periodo"] = Periodo.ToString();
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { "150.000", "20.000" }, t["Text41"]);
            Assert.Equal(new[] { "129.375", "17.250" }, t["Text42"]);
            Assert.Equal(new[] { "170.000" }, t["Text27"]);
            Assert.Equal(new[] { "23.375" }, t["Text49"]);
        }
    }
}
