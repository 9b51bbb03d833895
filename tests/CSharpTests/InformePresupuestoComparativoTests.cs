/*
 * Starts from the annual test's data and adds a second group in the same item. It then opens
 * FrmInformePresupuesto with Tag 1 inside DesdeElVisor, fills period, month, unit and group range,
 * and calls its print handler. It checks the month and accumulated columns for each group and the
 * totals of the unit.
 */
using System;
using Contabilidad;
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
            // Un segundo grupo del mismo item: arriendos, presupuesto de febrero 300 y 50 reales en enero.
            InformesContables.Cuenta(2101, "4201002", "ARRIENDOS", "", "");
            SentBaseDatos.Ejecutar("INSERT INTO preGrupos (periodo, codigo, descripcion, cuenta, activo, item, unineg) VALUES (2101, 3000200, 'ARRIENDOS', '4201002', 1, 0, 0)");
            SentBaseDatos.Ejecutar("INSERT INTO preValores (periodo, grupo, item, unineg, febpres) VALUES (2101, 3000200, 0, 1, 300)");
            // Voucher 2 posts 50 to the rents account in January.
            InformesContables.Comprobante(2101, 2, 1, "4201002", "1101001", 50m);

            // Presupuesto e IFRS > Informe Analisis Comparativo: FrmInformePresupuesto con Tag 1 e Imprimir.
            var t = InformesContables.Textos(InformesContables.DesdeElVisor((menu, parametros) =>
            {
                var pantalla = new FrmInformePresupuesto { Tag = 1 };
                pantalla.Show();
                pantalla.TxtPeriodo.Value = 2101;
                // Index 1 selects February: the expected month budgets are February's 500 and 300.
                pantalla.CmbMes.SelectedIndex = 1;
                pantalla.CmbCodUniNeg.SelectedValue = 1;
                pantalla.txtNumero.Text = "3000000";
                pantalla.txtNumero2.Text = "3999999";
                InformesContables.Llamar(pantalla, "BtnImprimir_Click");
            }));

            Assert.Equal(new[] { "500", "300" }, t["DatapreCargaValores_presupuesto"]);
            // Accumulated to February: 1000 + 500 = 1.500 for sales and 0 + 300 = 300 for rents.
            // The actual amounts are 800 and 50.
            Assert.Equal(new[] { "1.500", "300" }, t["DatapreCargaValores_presupuestoacumulado"]);
            Assert.Equal(new[] { "800", "50" }, t["DatapreCargaValores_realacumulado"]);
            // Actual minus accumulated budget: 800 - 1500 = -700 and 50 - 300 = -250.
            Assert.Equal(new[] { "-700", "-250" }, t["Text18"]);
            Assert.Equal(new[] { "TOTAL EGRESOS: CASA MATRIZ" }, t["Text6"]);
            Assert.Equal(new[] { "800" }, t["Text8"]);
            Assert.Equal(new[] { "-800" }, t["Text29"]);
            // Acumulado del grupo: 850 reales contra 1.800 presupuestados.
            Assert.Equal(new[] { "850" }, t["Text17"]);
            Assert.Equal(new[] { "-950" }, t["Text19"]);
        }
    }
}
