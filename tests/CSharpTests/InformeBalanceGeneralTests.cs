/*
 * Opens FrmBalanceGeneral for the whole year over the data PeriodoDePrueba prepares and prints
 * through the viewer. It checks the report name, the account rows, the amounts in the debit,
 * debtor and profit columns, and the alignment of values and subtotals with their headings.
 */
using System;
using Contabilidad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeBalanceGeneralTests
    {
        private const int Periodo = 2095;

        [Fact]
        public void LlevaCadaSaldoASuColumnaDeInventarioODeResultadoBajoSusTitulos()
        {
            // PeriodoDePrueba is the same helper the classified balance and results tests use,
            // each for its own period.
            InformesContables.PeriodoDePrueba(Periodo);
            // Libros y Estados > Balance General: FrmBalanceGeneral, el año entero, e Imprimir (Informe 22).
            var informe = InformesContables.DesdeElVisor((menu, parametros) =>
            {
                var pantalla = new FrmBalanceGeneral();
                pantalla.Show();
                InformesContables.Control<DevComponents.Editors.DateTimeAdv.DateTimeInput>(pantalla, "DtpDesde").Value = new DateTime(Periodo, 1, 1);
                InformesContables.Control<DevComponents.Editors.DateTimeAdv.DateTimeInput>(pantalla, "DtpHasta").Value = new DateTime(Periodo, 12, 31);
                InformesContables.Llamar(pantalla, "BtnImprimir_Click");
            });
            var t = InformesContables.Textos(informe);

            Assert.Equal("Balance General", informe.ReportName);
            // The accounts come out in ascending code order, and every array below follows that
            // row order: the first entry is 1101001 and the fifth is 4101001.
            Assert.Equal(new[] { "1101001", "1201001", "2101001", "2301001", "4101001", "4201001" }, t["DataFuenteDeDatos1_cuenta"]);
            // Caja: debitos 1.300, creditos 50; deudor 1.250 en activo. Ventas: acreedor 300 en ganancia.
            Assert.Equal(new[] { "1.300", "400", "0", "0", "0", "50" }, t["Text6"]);
            // Only 1101001 and 1201001 carry a debtor balance, 1.250 and 400. The fifth row,
            // 4101001, is the only one with a value in Text35.
            Assert.Equal(new[] { "1.250", "400", "0", "0", "0", "0" }, t["Text21"]);
            Assert.Equal(new[] { "0", "0", "0", "0", "300", "0" }, t["Text35"]);
            // Cada valor y el total de subclase bajo su titulo: Debitos, Deudor, Activo, Pasivo (el total) y Ganancia.
            Assert.Equal(InformesContables.Izquierda(informe, "Text11"), InformesContables.Izquierda(informe, "Text6"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text13"), InformesContables.Izquierda(informe, "Text18"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text30"), InformesContables.Izquierda(informe, "Text21"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text31"), InformesContables.Izquierda(informe, "Text43"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text33"), InformesContables.Izquierda(informe, "Text35"));
        }
    }
}
