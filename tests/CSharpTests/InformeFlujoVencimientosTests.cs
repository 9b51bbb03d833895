/*
 * Seeds six receivable lines for two ruts on account 1109901 and prints the due-date flow from
 * FrmInfFlujoVencto as of 1 March, in 30-day bands. It checks which column each open document's
 * balance lands in and the per-rut and account totals. A document's balance is its debits minus
 * its credits, and a zero balance keeps it off the report.
 */
using System;
using Contabilidad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeFlujoVencimientosTests
    {
        private const int Periodo = 2112;

        private static void Linea(int numero, DateTime fecha, int rut, int documento, decimal debe, decimal haber, DateTime vencimiento)
        {
            // The mes column comes from fecha.Month, so each line's month follows its date. Every
            // line is linea 1.
            SentBaseDatos.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, glosa_linea, ctacte, tipo_docto, num_docto, vencimiento) " +
                                       "VALUES (@p0, 3, @p1, 1, @p2, @p3, '1109901', @p4, @p5, 'Venta', @p6, 33, @p7, @p8)",
                                       Periodo, numero, fecha.Month, fecha, debe, haber, rut, documento, vencimiento);
        }

        [Fact]
        public void PorCuentaPoneCadaDocumentoAbiertoEnElTramoDeSuVencimiento()
        {
            InformesContables.Limpiar(Periodo);
            InformesContables.Cuenta(Periodo, "1109901", "DEUDORES POR VENTA", "", "");
            // Control al 1 de marzo: la 501 vencio y tiene un abono, la 502 vence en 14 dias, la 610 en 50 y la 600 esta pagada.
            Linea(1, new DateTime(Periodo, 1, 5), 66600001, 501, 119000m, 0m, new DateTime(Periodo, 2, 4));
            // Document 501 nets 119.000 - 19.000 = 100.000 and fell due on 4 February, before the
            // control date, so it lands in Text195.
            Linea(2, new DateTime(Periodo, 2, 10), 66600001, 501, 0m, 19000m, new DateTime(Periodo, 2, 4));
            Linea(3, new DateTime(Periodo, 2, 20), 66600001, 502, 250000m, 0m, new DateTime(Periodo, 3, 15));
            // Document 502 is due 14 days after 1 March, inside the first 30-day band. Document
            // 610 is due 50 days after (30 more days of March plus 20 of April), inside the second
            // band.
            Linea(4, new DateTime(Periodo, 2, 25), 66600002, 610, 80000m, 0m, new DateTime(Periodo, 4, 20));
            Linea(5, new DateTime(Periodo, 1, 10), 66600002, 600, 10000m, 0m, new DateTime(Periodo, 2, 10));
            Linea(6, new DateTime(Periodo, 2, 5), 66600002, 600, 0m, 10000m, new DateTime(Periodo, 2, 10));

            // Movimientos > Flujo Vencimiento: FrmInfFlujoVencto, por cuenta, tramos de 30 dias (Informe 25).
            var t = InformesContables.Textos(InformesContables.DesdeElVisor((menu, parametros) =>
            {
                var pantalla = new FrmInfFlujoVencto();
                pantalla.Show();
                pantalla.DtpFecIni.Value = new DateTime(Periodo, 3, 1);
                pantalla.TxtCtaIni.Text = "1109901";
                pantalla.TxtCtaFin.Text = "1109901";
                pantalla.TxtRutIni.Text = "66600001";
                pantalla.TxtRutFin.Text = "66600002";
                pantalla.CmbCondicion.SelectedIndex = 1;
                InformesContables.Llamar(pantalla, "BtnInforme_Click");
            }));

            Assert.Equal(new[] { "501", "502", "610" }, t["Text156"]);
            Assert.Equal(new[] { "100.000", "0", "0" }, t["Text195"]);
            Assert.Equal(new[] { "0", "250.000", "0" }, t["Text161"]);
            // Rut 66600001 holds 100.000 + 250.000 = 350.000. Rut 66600002 holds 80.000, since its
            // document 600 is fully paid. The account total is 350.000 + 80.000 = 430.000.
            Assert.Equal(new[] { "350.000", "80.000" }, t["Text166"]);
            // Total de la cuenta: saldo, vencido y los dos primeros tramos.
            Assert.Equal(new[] { "430.000" }, t["Text176"]);
            Assert.Equal(new[] { "100.000" }, t["Text197"]);
            Assert.Equal(new[] { "250.000" }, t["Text177"]);
            Assert.Equal(new[] { "80.000" }, t["Text178"]);
        }
    }
}
