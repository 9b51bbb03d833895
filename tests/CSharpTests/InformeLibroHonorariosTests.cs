/*
 * Checks that the fees book, launched with no period or month set, totals gross, withholding and
 * net per month and receipt type and prints them under their titles. Only this period's receipts
 * and professional 33333333 are deleted and reseeded. The assertions use Contains because the
 * report is not limited to these rows.
 */
using System;
using Contabilidad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeLibroHonorariosTests
    {
        private const int Periodo = 2095;

        /// <summary>
        /// Inserts one fee receipt for professional 33333333, dated the 10th. monto_total takes the
        /// gross amount and monto_retencion the amount withheld.
        /// </summary>
        private static void Boleta(int tipo, long numero, int mes, decimal bruto, decimal retencion)
        {
            SentBaseDatos.Ejecutar("INSERT INTO honEncabezado (origen, rut, tipo, numero, mes, periodo, tipohonorario, fecha_ing, monto_total, monto_retencion, unidad_negocio) " +
                "VALUES (0, 33333333, @p0, @p1, @p2, @p3, 1, @p4, @p5, @p6, 0)", tipo, numero, mes, Periodo, new DateTime(Periodo, mes, 10), bruto, retencion);
        }

        [Fact]
        public void TotalizaBrutoRetencionYLiquidoPorMesYTipoBajoSusTitulos()
        {
            SentBaseDatos.Ejecutar("DELETE FROM honEncabezado WHERE periodo = @p0", Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM conCtacte WHERE rutcte = 33333333");
            SentBaseDatos.Ejecutar("INSERT INTO conCtacte (rutcte, digcte, nomcte) VALUES (33333333, '3', 'PROFESIONAL TRES')");
            // The March receipts are type 2: gross 100000 + 50000 = 150000, withheld 13750 + 6875
            // = 20625. April has one type 1 receipt of 20000 with 2750 withheld.
            Boleta(2, 1, 3, 100000m, 13750m);
            Boleta(2, 2, 3, 50000m, 6875m);
            Boleta(1, 9, 4, 20000m, 2750m);

            // Honorarios > Libro Honorarios (Informe 6): todos los periodos y meses.
            var informe = InformesContables.DesdeElVisor((menu, parametros) => InformesContables.Llamar(menu, "BtnLibroHonorarios_Click"));
            var t = InformesContables.Textos(informe);

            Assert.Contains("150.000", t["Text41"]);
            // Net per group: 150000 - 20625 = 129.375 for March and 20000 - 2750 = 17.250 for
            // April.
            Assert.Contains("129.375", t["Text42"]);
            Assert.Contains("17.250", t["Text42"]);
            // Cada valor bajo su titulo: N° Doc, Fecha, Bruto, Liquido y sus totales.
            Assert.Equal(InformesContables.Izquierda(informe, "Text7"), InformesContables.Izquierda(informe, "Text10"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text11"), InformesContables.Izquierda(informe, "Text24"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text2"), InformesContables.Izquierda(informe, "Text13"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text2"), InformesContables.Izquierda(informe, "Text41"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text8"), InformesContables.Izquierda(informe, "Text42"));
        }
    }
}
