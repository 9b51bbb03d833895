using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformePresupuestoComparativoTests
    {
        [Fact]
        public void MesYAcumuladoConTotalesDelGrupo()
        {
            InformePresupuestoAnualTests.PresupuestoDePrueba();
            var informe = InformesContables.Cargar("PreInformeComparativo.dll");
            informe["periodo"] = 2101;
            informe["Mes"] = 2;
            informe["mes"] = 2;
            informe["@item"] = 0;
            informe["@unineg"] = 1;
            informe["Grupo"] = 3000000;
            informe["GrupoI"] = 3000000;
            informe["GrupoF"] = 3999999;
            informe["nombgrupoini"] = "INGRESOS";
            informe["nombgrupofin"] = "VENTAS";
            informe["nomunineg"] = "CASA MATRIZ";
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { "500" }, t["DatapreCargaValores_presupuesto"]);
            Assert.Equal(new[] { "-500" }, t["Text25"]);
            Assert.Equal(new[] { "100,00" }, t["Text16"]);
            Assert.False(t.ContainsKey("Text26"));
            Assert.Equal(new[] { "1.500" }, t["DatapreCargaValores_presupuestoacumulado"]);
            Assert.Equal(new[] { "800" }, t["DatapreCargaValores_realacumulado"]);
            Assert.Equal(new[] { "-700" }, t["Text18"]);
            Assert.Equal(new[] { "46,67" }, t["Text20"]);
            Assert.Equal(new[] { "TOTAL EGRESOS: CASA MATRIZ" }, t["Text6"]);
            Assert.Equal(new[] { "500" }, t["Text8"]);
            Assert.Equal(new[] { "-500" }, t["Text29"]);
            Assert.Equal(new[] { "1.600" }, t["Text9"]);
            Assert.Equal(new[] { "800" }, t["Text17"]);
        }
    }
}
