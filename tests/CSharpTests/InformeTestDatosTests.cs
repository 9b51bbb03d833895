/*
 * Seeds an account plan and four voucher lines with known errors. It renders the data check report
 * from its DLL for period 2102, checks that each error is listed with its voucher and account, and
 * checks that six pages are printed.
 */
using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeTestDatosTests
    {
        private const int Periodo = 2102;

        /// <summary>
        /// Inserts one voucher line in month 2. The fecha is a fixed date and does not follow
        /// Periodo.
        /// </summary>
        private static void Linea(int tipo, int numero, int linea, string cuenta, decimal debe, decimal haber, int ctacte, int item, int unineg)
        {
            SentBaseDatos.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, ctacte, item, uni_negocio) " +
                                       "VALUES (@p0, @p1, @p2, @p3, 2, @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
                                       Periodo, tipo, numero, linea, new DateTime(2024, 2, 1), cuenta, debe, haber, ctacte, item, unineg);
        }

        [Fact]
        public void CadaPaginaListaSusLineasConErrores()
        {
            InformesContables.Limpiar(Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM conUnidadNegocio WHERE idUniNeg = 1");
            SentBaseDatos.Ejecutar("INSERT INTO conUnidadNegocio (idUniNeg, descripcion) VALUES (1, 'CASA MATRIZ')");
            InformesContables.Cuenta(Periodo, "1101001", "CAJA", "", "");
            InformesContables.Cuenta(Periodo, "4101001", "VENTAS", "", "");
            // The sales account is marked so that its lines must carry a current account, an item
            // and a business unit.
            SentBaseDatos.Ejecutar("UPDATE conPlanCuentas SET marcaCtacte = 1, marcaItem = 1, marcaNegocio = 1 WHERE periodo = @p0 AND cuenta = '4101001'", Periodo);
            // Voucher 7 debits 100 and credits 90, an imbalance of 10,00. Its sales line has no
            // current account, item or unit although the account requires them.
            Linea(2, 7, 1, "1101001", 100m, 0m, 0, 0, 1);
            Linea(2, 7, 2, "4101001", 0m, 90m, 0, 0, 0);
            // Account 9999999 is not in the plan, and voucher type 3 prints as TRASPASO with
            // current account 55555.
            Linea(3, 8, 1, "9999999", 50m, 0m, 55555, 0, 1);
            Linea(3, 8, 2, "1101001", 0m, 50m, 0, 0, 1);

            var informe = InformesContables.Cargar("conTestDatos.dll");
            informe["Periodo"] = Periodo;
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { "7" }, t["Text105"]);
            Assert.Equal(new[] { "10,00" }, t["Text110"]);
            Assert.Equal(new[] { "9999999" }, t["Text23"]);
            Assert.Equal(new[] { "TRASPASO" }, t["Text170"]);
            Assert.Equal(new[] { "55555" }, t["Text174"]);
            Assert.Equal(new[] { "4101001" }, t["Text132"]);
            Assert.Equal(new[] { "SIN ITEM" }, t["Text32"]);
            Assert.Equal(new[] { "SIN UNIDAD" }, t["Text72"]);
            // Every page is counted, including those that only carry headings.
            Assert.Equal(6, informe.RenderedPages.Count);
        }
    }
}
