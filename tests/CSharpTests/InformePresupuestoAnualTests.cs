/*
 * Seeds one budget group with a monthly budget and one January voucher, then renders the annual
 * budget report straight from its DLL with its variables set by name. It checks January's budget,
 * actual, difference and variation, and the year's budget total. PresupuestoDePrueba is public so
 * the comparative report test can start from the same data.
 */
using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformePresupuestoAnualTests
    {
        /// <summary>
        /// The budget rows, the unit's voucher and the account plan are all written for this
        /// period.
        /// </summary>
        private const int Periodo = 2101;

        /// <summary>
        /// Un grupo de presupuesto (ventas, cuenta 4101001) con presupuesto de enero 1.000, febrero 500 y junio 100
        /// en la unidad 1, y un comprobante de enero que carga 800 a la cuenta: lo real sale de los comprobantes.
        /// </summary>
        public static void PresupuestoDePrueba()
        {
            // Limpiar deletes the period's vouchers, account plan and classification plans. The
            // loop then deletes the period's budget groups and values.
            InformesContables.Limpiar(Periodo);
            foreach (string t in new[] { "preGrupos", "preValores" })
                SentBaseDatos.Ejecutar("DELETE FROM " + t + " WHERE periodo = @p0", Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM conUnidadNegocio WHERE idUniNeg = 1");
            // Business unit 1 is deleted and inserted again, so the insert cannot hit a duplicate
            // key.
            SentBaseDatos.Ejecutar("INSERT INTO conUnidadNegocio (idUniNeg, descripcion) VALUES (1, 'CASA MATRIZ')");
            InformesContables.Cuenta(Periodo, "4101001", "VENTAS", "", "410100");
            SentBaseDatos.Ejecutar("INSERT INTO preGrupos (periodo, codigo, descripcion, cuenta, activo, item, unineg) VALUES (@p0, 3000100, 'VENTAS NACIONALES', '4101001', 1, 0, 0)", Periodo);
            // The values row is stored for unit 1, while the group row carries unineg 0.
            SentBaseDatos.Ejecutar("INSERT INTO preValores (periodo, grupo, item, unineg, enepres, febpres, junpres) VALUES (@p0, 3000100, 0, 1, 1000, 500, 100)", Periodo);
            // Debits 800 to the sales account in January, with the credit going to 1101001. This
            // is the actual amount the report reads for January.
            InformesContables.Comprobante(Periodo, 1, 1, "4101001", "1101001", 800m);
        }

        [Fact]
        public void PresupuestoRealDiferenciaYVariacionPorMes()
        {
            PresupuestoDePrueba();
            var informe = InformesContables.Cargar("PreInformeAnual.dll");
            // The second group header band is disabled before rendering, so none of its texts are
            // printed.
            informe.GetComponents()["GroupHeaderBand2"].Enabled = false;
            informe["periodo"] = Periodo;
            // The month is set under both spellings, Mes and mes, which the report keeps as
            // separate variables.
            informe["Mes"] = 1;
            informe["mes"] = 1;
            informe["@item"] = 0;
            informe["@unineg"] = 0;
            // The group range 3000000 to 3999999 contains the seeded group 3000100.
            informe["Grupo"] = 3000000;
            informe["GrupoI"] = 3000000;
            informe["GrupoF"] = 3999999;
            informe["nombgrupoini"] = "INGRESOS";
            informe["nombgrupofin"] = "VENTAS";
            informe["nomunineg"] = "TODAS";
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { "VENTAS NACIONALES" }, t["Text27"]);
            Assert.Equal(new[] { "1.000" }, t["DatapreCargaValores_enepres"]);
            Assert.Equal(new[] { "800" }, t["DatapreCargaValores_enereal"]);
            // Difference 1000 - 800 = 200, and the variation 200 / 1000 prints as 20,00 with a
            // comma decimal.
            Assert.Equal(new[] { "200" }, t["Text33"]);
            Assert.Equal(new[] { "20,00" }, t["Text97"]);
            Assert.Equal(new[] { "100,00" }, t["Text98"]);
            Assert.Equal(new[] { "0,00" }, t["Text93"]);
            Assert.False(t.ContainsKey("Text32"));
            // junio tiene presupuesto: su "0" no se imprime sobre la variacion
            Assert.Equal(new[] { "100,00" }, t["Text84"]);
            Assert.False(t.ContainsKey("Text99"));
            // Year's budget 1000 + 500 + 100 = 1.600.
            Assert.Equal(new[] { "1.600" }, t["Text25"]);
        }
    }
}
