using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeCertificadoHonorariosTests
    {
        private const int Periodo = 2097;

        [Fact]
        public void ActualizaLaRetencionDeCadaMesConSuFactor()
        {
            InformesContables.Ejecutar("DELETE FROM honEncabezado WHERE periodo = @p0", Periodo);
            InformesContables.Ejecutar("DELETE FROM conFactores WHERE periodo = @p0", Periodo);
            InformesContables.Ejecutar("DELETE FROM conCtacte WHERE rutcte = 55555555");
            InformesContables.Ejecutar("INSERT INTO conCtacte (rutcte, digcte, nomcte) VALUES (55555555, '5', 'PROFESIONAL CINCO')");
            InformesContables.Ejecutar("INSERT INTO conFactores (tipo, periodo, mes01, mes02) VALUES (1, @p0, 1.05, 1.02)", Periodo);
            foreach (var b in new[] { new[] { 1, 1, 1000, 100 }, new[] { 2, 2, 1500, 150 }, new[] { 3, 2, 500, 50 } })
                InformesContables.Ejecutar("INSERT INTO honEncabezado (origen, rut, tipo, numero, mes, periodo, tipohonorario, monto_total, monto_retencion) " +
                    "VALUES (0, 55555555, 2, @p0, @p1, @p2, 1, @p3, @p4)", b[0], b[1], Periodo, b[2], b[3]);

            var informe = InformesContables.Cargar("CertificadoHonorarios1879.dll");
            informe["periodo"] = Periodo;
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { "105" }, t["Text29"]);
            Assert.Equal(new[] { "204" }, t["Text30"]);
        }
    }
}
