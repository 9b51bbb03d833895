/*
 * Renders the business-unit analysis report directly for one June debit and one June credit on the
 * same account and unit. It checks the comprobante numbers, the debe and haber totals, the saldo,
 * and that Text134 is not rendered.
 */
using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeAnalisisUnidadTests
    {
        private const int Periodo = 2105;

        private static void Linea(int numero, int linea, string cuenta, decimal debe, decimal haber, int unineg)
        {
            SentBaseDatos.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, glosa_linea, uni_negocio) " +
                                       "VALUES (@p0, 2, @p1, @p2, 6, @p3, @p4, @p5, @p6, 'Gasto', @p7)",
                                       Periodo, numero, linea, new DateTime(Periodo, 6, numero), cuenta, debe, haber, unineg);
        }

        [Fact]
        public void PorUnidadTotalizaCuentaUnidadYSaldo()
        {
            InformesContables.Limpiar(Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM conUnidadNegocio WHERE idUniNeg = 1");
            SentBaseDatos.Ejecutar("INSERT INTO conUnidadNegocio (idUniNeg, descripcion) VALUES (1, 'CASA MATRIZ')");
            InformesContables.Cuenta(Periodo, "4201001", "GASTOS GENERALES", "", "");
            // The lines put 100 on the debe and 40 on the haber. The saldo asserted is -60,00,
            // with two decimals and a comma as the decimal separator.
            Linea(1, 1, "4201001", 100m, 0m, 1);
            Linea(2, 1, "4201001", 0m, 40m, 1);

            var informe = InformesContables.Cargar("ConAnalisisUnidadNegocioDec.dll");
            informe["FECINI"] = new DateTime(Periodo, 6, 1);
            informe["FECFIN"] = new DateTime(Periodo, 6, 30);
            informe["CTAINI"] = "0";
            informe["CTAFIN"] = "99999999";
            informe["UNIDADINI"] = 0;
            informe["UNIDADFIN"] = 99999999;
            informe["Condicion"] = 2;
            informe.Render();
            var t = InformesContables.Textos(informe);

            // Both lines print, one per comprobante, in the order 1 then 2.
            Assert.Equal(new[] { "1", "2" }, t["Datasp_conAnalisisCtaCte_numero"]);
            Assert.Equal(new[] { "100,00" }, t["Text71"]);
            Assert.Equal(new[] { "40,00" }, t["Text32"]);
            Assert.Equal(new[] { "-60,00" }, t["Text78"]);
            Assert.False(t.ContainsKey("Text134"));
        }
    }
}
