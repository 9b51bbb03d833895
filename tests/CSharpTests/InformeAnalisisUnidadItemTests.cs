/*
 * Renders the AnalisisUnidadItem report directly, without a form, over May data tagged with a
 * business unit and an item, and checks how it totals lines by item, unit and account. Renderizar
 * sets the date range to the whole month and leaves the account, unit and item bounds wide, so
 * only the seeded dates limit what appears. Each test resets the period and the item and unit rows
 * it needs before calling it.
 */
using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeAnalisisUnidadItemTests
    {
        private const int Periodo = 2104;

        /// <summary>
        /// numero is also the May day of the date, and lines that share a numero form one
        /// comprobante.
        /// </summary>
        private static void Linea(int numero, int linea, string cuenta, decimal debe, decimal haber, int item, int unineg)
        {
            SentBaseDatos.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, glosa_linea, item, uni_negocio) " +
                                       "VALUES (@p0, 2, @p1, @p2, 5, @p3, @p4, @p5, @p6, 'Gasto', @p7, @p8)",
                                       Periodo, numero, linea, new DateTime(Periodo, 5, numero), cuenta, debe, haber, item, unineg);
        }

        private static Stimulsoft.Report.StiReport Renderizar()
        {
            var informe = InformesContables.Cargar("AnalisisUnidadItem.dll");
            informe["FECINI"] = new DateTime(Periodo, 5, 1);
            informe["FECFIN"] = new DateTime(Periodo, 5, 31);
            // Account bounds are passed as strings, while unit and item bounds are passed as
            // numbers.
            informe["CTAINI"] = "0";
            informe["CTAFIN"] = "99999999";
            informe["UNIDADINI"] = 0;
            informe["UNIDADFIN"] = 99999999;
            informe["ITEMINI"] = 0;
            informe["ITEMFIN"] = 9999;
            informe["Condicion"] = 2;
            informe.Render();
            return informe;
        }

        [Fact]
        public void PorCuentaTotalizaItemUnidadYCuenta()
        {
            InformesContables.Limpiar(Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM conItem WHERE codigo = 7");
            SentBaseDatos.Ejecutar("INSERT INTO conItem (codigo, descripcion, activo) VALUES (7, 'COMBUSTIBLE', 1)");
            SentBaseDatos.Ejecutar("DELETE FROM conUnidadNegocio WHERE idUniNeg = 1");
            SentBaseDatos.Ejecutar("INSERT INTO conUnidadNegocio (idUniNeg, descripcion) VALUES (1, 'CASA MATRIZ')");
            InformesContables.Cuenta(Periodo, "4201001", "GASTOS GENERALES", "", "");
            // All three lines use item 7 and unit 1. The debits of 100 and 50 give 150, and the 30
            // credit leaves 150 - 30 = 120.
            Linea(1, 1, "4201001", 100m, 0m, 7, 1);
            Linea(2, 1, "4201001", 50m, 0m, 7, 1);
            Linea(2, 2, "4201001", 0m, 30m, 7, 1);

            var t = InformesContables.Textos(Renderizar());

            Assert.Equal(new[] { "100", "50", "0" }, t["Text65"]);
            Assert.Equal(new[] { "150" }, t["Text10"]);
            Assert.Equal(new[] { "30" }, t["Text11"]);
            Assert.Equal(new[] { "120" }, t["Text91"]);
        }

        [Fact]
        public void DosItemsDeIgualNombreTotalizanCadaUnoPorSuCodigo()
        {
            InformesContables.Limpiar(Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM conItem WHERE codigo IN (7, 8)");
            SentBaseDatos.Ejecutar("INSERT INTO conItem (codigo, descripcion, activo) VALUES (7, 'COMBUSTIBLE', 1)");
            SentBaseDatos.Ejecutar("INSERT INTO conItem (codigo, descripcion, activo) VALUES (8, 'COMBUSTIBLE', 1)");
            SentBaseDatos.Ejecutar("DELETE FROM conUnidadNegocio WHERE idUniNeg = 1");
            SentBaseDatos.Ejecutar("INSERT INTO conUnidadNegocio (idUniNeg, descripcion) VALUES (1, 'CASA MATRIZ')");
            InformesContables.Cuenta(Periodo, "4201001", "GASTOS GENERALES", "", "");
            Linea(1, 1, "4201001", 100m, 0m, 7, 1);
            // Items 7 and 8 share the description COMBUSTIBLE. Grouping by that name would give a
            // single total of 150 instead of the 100 and 50 asserted.
            Linea(2, 1, "4201001", 50m, 0m, 8, 1);

            // Un total por codigo de item aunque los dos se llamen igual.
            Assert.Equal(new[] { "100", "50" }, InformesContables.Textos(Renderizar())["Text10"]);
        }
    }
}
