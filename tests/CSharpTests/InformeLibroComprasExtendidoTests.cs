/*
 * Checks that the extended purchase book, run from its ribbon handler for period 2094 and month 5,
 * lists only that month's purchases and totals them per document type under the right column
 * titles. The test first deletes its own rows: the period's headers, document types 33 and 61, and
 * supplier 22222222. It then seeds them again, so every run starts from the same data. The report
 * comes back from InformesContables.DesdeElVisor. Its printed texts are read by component name,
 * and the left edges of each value and its title are compared.
 */
using System;
using Contabilidad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeLibroComprasExtendidoTests
    {
        /// <summary>
        /// Every header the test seeds or deletes uses this period, and the dates built from it
        /// fall in that year.
        /// </summary>
        private const int Periodo = 2094;

        /// <summary>
        /// Inserts one purchase header (tipo_ingreso 1) for supplier 22222222, dated the 7th of the
        /// month, with numero as both correlativo and num_documento. monto_total is neto + iva +
        /// ivaNoRecuperable, so for example 1000 + 0 + 190 = 1190.
        /// </summary>
        private static void Documento(int tipo, long numero, int mes, decimal neto, decimal iva, decimal ivaNoRecuperable)
        {
            SentBaseDatos.Ejecutar("INSERT INTO cyvEncabezado (tipo_ingreso, mes, periodo, tipo_documento, correlativo, num_documento, rut, " +
                "fecha_ing, monto_afecto, monto_exento, monto_iva, iva_rec, monto_total, unidad_negocio, nulo) VALUES (1, @p0, @p1, @p2, @p3, @p3, 22222222, @p4, @p5, 0, @p6, @p7, @p8, 0, 0)",
                mes, Periodo, tipo, numero, new DateTime(Periodo, mes, 7), neto, iva, ivaNoRecuperable, neto + iva + ivaNoRecuperable);
        }

        [Fact]
        public void SumaPorTipoLasComprasDelMesBajoSusTitulosConElPeriodoYMes()
        {
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE periodo = @p0", Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM venDocumentosSii WHERE codsii IN (33, 61)");
            SentBaseDatos.Ejecutar("DELETE FROM conCtacte WHERE rutcte = 22222222");
            SentBaseDatos.Ejecutar("INSERT INTO venDocumentosSii (codsii, Desdocsii, marcacyv) VALUES (33, 'FACTURA ELECTRONICA', 1)");
            SentBaseDatos.Ejecutar("INSERT INTO venDocumentosSii (codsii, Desdocsii, marcacyv) VALUES (61, 'NOTA DE CREDITO ELECTRONICA', 1)");
            SentBaseDatos.Ejecutar("INSERT INTO conCtacte (rutcte, digcte, nomcte) VALUES (22222222, '2', 'PROVEEDOR DOS')");
            // May holds invoices 10 (total 2380) and 11 (total 1190) and credit note 3 (total
            // 595). Invoice 12 is in June and must not be printed.
            Documento(33, 10, 5, 2000m, 380m, 0m);
            Documento(33, 11, 5, 1000m, 0m, 190m);
            Documento(61, 3, 5, 500m, 95m, 0m);
            Documento(33, 12, 6, 7000m, 1330m, 0m);

            // Libro Compra Extendido de la cinta (Informe 2), en el periodo y mes de los parametros: mayo.
            var informe = InformesContables.DesdeElVisor((menu, parametros) =>
            {
                parametros.Periodo = Periodo;
                parametros.Mes = 5;
                InformesContables.Llamar(menu, "ButtonItem36_Click");
            });
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { Periodo.ToString() }, t["Text23"]);
            Assert.Equal(new[] { "MAYO" }, t["Text27"]);
            Assert.Equal(new[] { "10", "11", "3" }, t["Text52"]);
            // Net per type: 2000 + 1000 = 3.000 for invoices, and the credit note prints negative.
            // The thousands separator is a dot.
            Assert.Equal(new[] { "3.000", "-500" }, t["Text34"]);
            Assert.Equal(new[] { "190", "0" }, t["Text72"]);
            // Total per type: 2380 + 1190 = 3.570 for invoices and -595 for the note. The grand
            // total below is 3570 - 595 = 2975.
            Assert.Equal(new[] { "3.570", "-595" }, t["Text66"]);
            Assert.Equal(new[] { "2.975" }, t["Text75"]);
            // Cada valor bajo su titulo: N° Doc, Fecha, No Recuperado y su total, Total y su total.
            Assert.Equal(InformesContables.Izquierda(informe, "Text7"), InformesContables.Izquierda(informe, "Text52"));
            // Each check compares the Left of the first printed text with each name, so a value
            // and its title must start at the same x.
            Assert.Equal(InformesContables.Izquierda(informe, "Text11"), InformesContables.Izquierda(informe, "Text58"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text3"), InformesContables.Izquierda(informe, "Text50"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text3"), InformesContables.Izquierda(informe, "Text72"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text32"), InformesContables.Izquierda(informe, "Text66"));
        }
    }
}
