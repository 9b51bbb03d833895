/*
 * Seeds three fee receipts for one professional and the adjustment factors for January and
 * February, prints the certificate from FrmCertificado1879 through the viewer, and checks each
 * month's adjusted retention and the alignment of its columns. The period's receipts and factors
 * and the rut's account row are deleted first, so the report is fed only by the rows inserted
 * here.
 */
using System;
using Contabilidad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeCertificadoHonorariosTests
    {
        private const int Periodo = 2097;

        [Fact]
        public void ActualizaLaRetencionDeCadaMesConSuFactorBajoSusTitulos()
        {
            SentBaseDatos.Ejecutar("DELETE FROM honEncabezado WHERE periodo = @p0", Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM conFactores WHERE periodo = @p0", Periodo);
            SentBaseDatos.Ejecutar("DELETE FROM conCtacte WHERE rutcte = 55555555");
            SentBaseDatos.Ejecutar("INSERT INTO conCtacte (rutcte, digcte, nomcte) VALUES (55555555, '5', 'PROFESIONAL CINCO')");
            SentBaseDatos.Ejecutar("INSERT INTO conFactores (tipo, periodo, mes01, mes02) VALUES (1, @p0, 1.05, 1.02)", Periodo);
            // Each array holds numero, mes, monto_total and monto_retencion. January gets 1000
            // with 100 retained; February gets two receipts, 1500/150 and 500/50.
            foreach (var b in new[] { new[] { 1, 1, 1000, 100 }, new[] { 2, 2, 1500, 150 }, new[] { 3, 2, 500, 50 } })
                SentBaseDatos.Ejecutar("INSERT INTO honEncabezado (origen, rut, tipo, numero, mes, periodo, tipohonorario, monto_total, monto_retencion) " +
                    "VALUES (0, 55555555, 2, @p0, @p1, @p2, 1, @p3, @p4)", b[0], b[1], Periodo, b[2], b[3]);

            // IFRS > Certificado 1879: FrmCertificado1879 con el periodo e Imprimir (Informe 29).
            var informe = InformesContables.DesdeElVisor((menu, parametros) =>
            {
                var pantalla = new FrmCertificado1879();
                pantalla.Show();
                InformesContables.Control<DevComponents.Editors.IntegerInput>(pantalla, "TxtPeriodo").Value = Periodo;
                InformesContables.Llamar(pantalla, "BtnImprimir_Click");
            });
            var t = InformesContables.Textos(informe);

            // January gives 100 × 1.05 = 105. February gives (150 + 50) × 1.02 = 204, so both
            // February receipts count toward that month.
            Assert.Equal(new[] { "105" }, t["Text29"]);
            Assert.Equal(new[] { "204" }, t["Text30"]);
            // Cada mes en su columna: bruto, retencion, factor y retencion actualizada bajo sus titulos.
            Assert.Equal(InformesContables.Izquierda(informe, "Text38"), InformesContables.Izquierda(informe, "Text47"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text40"), InformesContables.Izquierda(informe, "Text60"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text43"), InformesContables.Izquierda(informe, "Text84"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text45"), InformesContables.Izquierda(informe, "Text29"));
        }
    }
}
