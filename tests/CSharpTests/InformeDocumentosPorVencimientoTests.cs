/*
 * Renders the documents-by-due-date report directly for April over three lines on account 1104001,
 * spread across two ruts and two documents. It checks each line's debe and each rut's document
 * balance.
 */
using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeDocumentosPorVencimientoTests
    {
        private const int Periodo = 2098;

        /// <summary>
        /// Every line has the same due date, 30 May, and numero is the April day of its date.
        /// </summary>
        private static void Linea(int numero, int ctacte, long documento, decimal debe, decimal haber)
        {
            SentBaseDatos.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, glosa_linea, ctacte, tipo_docto, num_docto, vencimiento, uni_negocio) " +
                "VALUES (@p0, 1, @p1, 1, 4, @p2, '1104001', @p3, @p4, 'Prueba', @p5, 33, @p6, @p7, 0)", Periodo, numero, new DateTime(Periodo, 4, numero), debe, haber, ctacte, documento, new DateTime(Periodo, 5, 30));
        }

        [Fact]
        public void SaldaLosDocumentosDeCadaRutDeLaCuenta()
        {
            InformesContables.Limpiar(Periodo);
            Linea(1, 66666666, 20, 800m, 0m);
            Linea(2, 66666666, 20, 0m, 300m);
            Linea(3, 77777777, 21, 450m, 0m);

            var informe = InformesContables.Cargar("ConAnalisisDocumentosPorVencimiento.dll");
            informe["FECINI"] = new DateTime(Periodo, 4, 1);
            informe["FECFIN"] = new DateTime(Periodo, 4, 30);
            informe.Render();
            var t = InformesContables.Textos(informe);

            // Rut 66666666's document 20 nets 800 - 300 = 500. Rut 77777777's document 21 is 450
            // with no payment.
            Assert.Equal(new[] { "800", "0", "450" }, t["Text121"]);
            Assert.Equal(new[] { "500", "450" }, t["Text74"]);
        }
    }
}
