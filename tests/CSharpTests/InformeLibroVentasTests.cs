/*
 * Checks that the sales book for period 2093, month 3, groups the month's documents by type under
 * their descriptions, counts and totals each type, and subtracts credit notes from the overall
 * totals. Document types 33 and 61, client 11111111 and the period's headers are deleted and
 * reseeded before the report is run through DesdeElVisor.
 */
using System;
using Contabilidad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeLibroVentasTests
    {
        private const int Periodo = 2093;

        /// <summary>
        /// Inserts one sales header (tipo_ingreso 2) for client 11111111, dated the 5th, with
        /// monto_total = neto + iva.
        /// </summary>
        private static void Documento(int tipo, long numero, int mes, decimal neto, decimal iva)
        {
            SentBaseDatos.Ejecutar("INSERT INTO cyvEncabezado (tipo_ingreso, mes, periodo, tipo_documento, correlativo, num_documento, rut, " +
                "fecha_ing, monto_afecto, monto_exento, monto_iva, monto_total, unidad_negocio, nulo) VALUES (2, @p0, @p1, @p2, @p3, @p3, 11111111, @p4, @p5, 0, @p6, @p7, 0, 0)",
                mes, Periodo, tipo, numero, new DateTime(Periodo, mes, 5), neto, iva, neto + iva);
        }

        [Fact]
        public void AgrupaPorTipoDeDocumentoBajoSusTitulosYRestaLasNotasDeCredito()
        {
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE periodo = @p0", Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM venDocumentosSii WHERE codsii IN (33, 61)");
            SentBaseDatos.Ejecutar("DELETE FROM conCtacte WHERE rutcte = 11111111");
            SentBaseDatos.Ejecutar("INSERT INTO venDocumentosSii (codsii, Desdocsii, marcacyv) VALUES (33, 'FACTURA ELECTRONICA', 1)");
            SentBaseDatos.Ejecutar("INSERT INTO venDocumentosSii (codsii, Desdocsii, marcacyv) VALUES (61, 'NOTA DE CREDITO ELECTRONICA', 1)");
            SentBaseDatos.Ejecutar("INSERT INTO conCtacte (rutcte, digcte, nomcte) VALUES (11111111, '1', 'CLIENTE UNO')");
            // March holds invoices 100 (1190) and 101 (595) and credit note 7 (119). Invoice 102
            // is in April and must not appear.
            Documento(33, 100, 3, 1000m, 190m);
            Documento(33, 101, 3, 500m, 95m);
            Documento(61, 7, 3, 100m, 19m);
            Documento(33, 102, 4, 9000m, 1710m);

            // Libros y Estados > Libro Ventas (Informe 3), en el mes de los parametros: marzo.
            var informe = InformesContables.DesdeElVisor((menu, parametros) =>
            {
                parametros.Periodo = Periodo;
                parametros.Mes = 3;
                InformesContables.Llamar(menu, "ButtonItem31_Click_1");
            });
            var t = InformesContables.Textos(informe);

            // The type headings come from venDocumentosSii.Desdocsii, seeded above.
            Assert.Equal(new[] { "FACTURA ELECTRONICA", "NOTA DE CREDITO ELECTRONICA" }, t["Text24"]);
            Assert.Equal(new[] { "100", "101", "7" }, t["Text52"]);
            // Total per type: 1190 + 595 = 1.785 for invoices, and the credit note prints as -119.
            Assert.Equal(new[] { "1.785", "-119" }, t["Text78"]);
            // Number of documents per type: 2 invoices and 1 credit note.
            Assert.Equal(new[] { "2", "1" }, t["Text31"]);
            // Grand total 1785 - 119 = 1.666. The IVA total below is 190 + 95 - 19 = 266.
            Assert.Equal(new[] { "1.666" }, t["Text49"]);
            Assert.Equal(new[] { "266" }, t["Text53"]);
            // Cada valor bajo su titulo: N° Doc, Fecha, IVA y su total por tipo, Total.
            Assert.Equal(InformesContables.Izquierda(informe, "Text7"), InformesContables.Izquierda(informe, "Text52"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text11"), InformesContables.Izquierda(informe, "Text58"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text3"), InformesContables.Izquierda(informe, "Text50"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text3"), InformesContables.Izquierda(informe, "Text34"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text8"), InformesContables.Izquierda(informe, "Text51"));
        }
    }
}
