/*
 * Seeds four current-account lines for one rut in February of its own period, drives the
 * current-account analysis form to print the detail report through the viewer, and checks the
 * rendered figures and that each value column lines up with its heading. The class is in the
 * SentBaseDatos collection, so xUnit does not run it in parallel with the other classes in that
 * collection that write to the same database.
 */
using System;
using Contabilidad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeAnalisisCtaCteTests
    {
        private const int Periodo = 2096;

        private static void Linea(int numero, int linea, string cuenta, int ctacte, long documento, decimal debe, decimal haber)
        {
            SentBaseDatos.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, glosa_linea, ctacte, tipo_docto, num_docto, uni_negocio) " +
                "VALUES (@p0, 3, @p1, @p2, 2, @p3, @p4, @p5, @p6, 'Prueba', @p7, 33, @p8, 0)", Periodo, numero, linea, new DateTime(Periodo, 2, numero), cuenta, debe, haber, ctacte, documento);
        }

        [Fact]
        public void MuestraPorCuentaLosDocumentosConSaldoBajoSusTitulosConLosRotulosDeTotales()
        {
            InformesContables.Limpiar(Periodo);
            // Document 15 gets 1190 on the debe and 500 on the haber, a balance of 690. Document
            // 16 gets 300 each way and nets to zero.
            Linea(1, 1, "1104001", 44444444, 15, 1190m, 0m);
            Linea(2, 1, "1104001", 44444444, 15, 0m, 500m);
            Linea(3, 1, "1104001", 44444444, 16, 300m, 0m);
            Linea(4, 1, "1104001", 44444444, 16, 0m, 300m);

            // Movimientos > Análisis Ctas. Corrientes: FrmInformeCtaCtes, por cuenta vertical, solo con saldo, detalle (Informe 5).
            var informe = InformesContables.DesdeElVisor((menu, parametros) =>
            {
                var pantalla = new FrmInformeCtaCtes();
                pantalla.Show();
                pantalla.DtpFecIni.Value = new DateTime(Periodo, 2, 1);
                pantalla.DtpFecFin.Value = new DateTime(Periodo, 2, 28);
                pantalla.TxtRutIni.Text = "44444444";
                pantalla.TxtRutFin.Text = "44444444";
                // With only-balance checked, document 16 drops out: the report totals asserted
                // below are 1.190 and 500, not 1.490 and 800.
                pantalla.ChkSoloSaldo.Checked = true;
                pantalla.ChkResumen.Checked = false;
                InformesContables.Llamar(pantalla, "BtnInforme_Click");
            });
            var t = InformesContables.Textos(informe);

            // Text220 lists the debe of document 15's two lines, 1190 and 0, with a dot as the
            // thousands separator. Text234 is 1190 minus 500.
            Assert.Equal(new[] { "1.190", "0" }, t["Text220"]);
            Assert.Equal(new[] { "690" }, t["Text234"]);
            Assert.Equal(new[] { "1.190" }, t["Text250"]);
            Assert.Equal(new[] { "500" }, t["Text251"]);
            // Sin Resumen el informe va con Resumen 1 (detalle) y las condiciones de Report.Condiciones dejan los rotulos de totales por rut, cuenta e informe.
            Assert.Equal(new[] { "Total Rut" }, t["Text233"]);
            Assert.Equal(new[] { "Total Cuenta" }, t["Text245"]);
            Assert.Equal(new[] { "Total Informe" }, t["Text257"]);
            // Cada valor bajo su titulo: Fecha, Debe, Haber y Saldo, y el total del informe bajo Debe.
            Assert.Equal(InformesContables.Izquierda(informe, "Text196"), InformesContables.Izquierda(informe, "Text216"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text202"), InformesContables.Izquierda(informe, "Text220"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text207"), InformesContables.Izquierda(informe, "Text221"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text215"), InformesContables.Izquierda(informe, "Text232"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text202"), InformesContables.Izquierda(informe, "Text250"));
        }
    }
}
