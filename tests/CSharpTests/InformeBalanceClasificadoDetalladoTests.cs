/*
 * Renders the detailed classified balance directly for March with acumulado set, over the data
 * PeriodoDePrueba prepares. It checks the accounts listed per classification, their totals and the
 * period heading.
 */
using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeBalanceClasificadoDetalladoTests
    {
        private const int Periodo = 2091;

        [Fact]
        public void MuestraCuentasPorClasificacionYCuadraActivosConPasivos()
        {
            InformesContables.PeriodoDePrueba(Periodo);
            var informe = InformesContables.Cargar("BalanceClasificadoDetallado.dll");
            informe["mes"] = (short)3;
            informe["periodo"] = (short)Periodo;
            informe["unegocio"] = (short)0;
            // With acumulado at 1, the heading runs from ENERO to the chosen month, as Text20
            // asserts. The summarized test passes 0 and expects only MARZO.
            informe["acumulado"] = (short)1;
            informe["identificadorEmp"] = "Rut";
            informe.Render();
            var t = InformesContables.Textos(informe);

            // Activos circulantes: solo la caja (el filtro 110000-119999 deja la maquinaria para los activos fijos).
            Assert.Equal(new[] { "CAJA" }, t["Text5"]);
            Assert.Equal(new[] { "1.250" }, t["Text7"]);
            Assert.Equal(new[] { "MAQUINA" }, t["Text60"]);
            // The same 1.650 is asserted in Text14 and in Text122.
            Assert.Equal(new[] { "1.650" }, t["Text14"]);
            Assert.Equal(new[] { "RESULTADO" }, t["Text126"]);
            Assert.Equal(new[] { "250" }, t["Text127"]);
            Assert.Equal(new[] { "1.650" }, t["Text122"]);
            Assert.Equal(new[] { "ENERO a MARZO, " + Periodo }, t["Text20"]);
        }
    }
}
