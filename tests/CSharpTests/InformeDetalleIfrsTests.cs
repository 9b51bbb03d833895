/*
 * Builds IFRS statement group 20 mapped to IFRS account 3100, links local account 2301001 to it,
 * and posts 800 and 300 against that account. It then opens the group's detail the way the viewer
 * does, by calling FrmVisorStimulsoft's private AbrirDoc through reflection with a tag string. The
 * assertions check the account's debe, haber and balance under the IFRS account heading.
 */
using System;
using System.Reflection;
using Contabilidad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeDetalleIfrsTests
    {
        private const int Periodo = 2111;

        [Fact]
        public void DetalleDelGrupoMuestraSusCuentasBajoLaCuentaIfrs()
        {
            InformesContables.Limpiar(Periodo);
            // The three deletes run as one command, and only the conPlanIFRS delete uses @p0. They
            // clear tipo 2's headers and details and this period's IFRS plan before the inserts.
            SentBaseDatos.Ejecutar("DELETE FROM ConResultadoIfrsEnc WHERE tipo = 2; DELETE FROM ConResultadoIfrsDet WHERE tipo = 2; DELETE FROM conPlanIFRS WHERE periodo = @p0", Periodo);
            SentBaseDatos.Ejecutar("INSERT INTO ConResultadoIfrsEnc (tipo, codigo, descripcion, idConcepto, flujo) VALUES (2, 20, 'CAPITAL EMITIDO', 0, 0)");
            SentBaseDatos.Ejecutar("INSERT INTO ConResultadoIfrsDet (tipo, codigo, cuenta) VALUES (2, 20, '3100')");
            SentBaseDatos.Ejecutar("INSERT INTO conPlanIFRS (periodo, cuenta, descripcion) VALUES (@p0, '3100', 'CAPITAL PAGADO IFRS')", Periodo);
            SentBaseDatos.Ejecutar("INSERT INTO conPlanCuentas (periodo, cuenta, descripcion, Ifrs) VALUES (@p0, '2301001', 'CAPITAL', '3100')", Periodo);
            // The assertions show 800 on 2301001's haber from the first comprobante and 300 on its
            // debe from the second, so 800 - 300 = 500 acreedor.
            InformesContables.Comprobante(Periodo, 1, 1, "1101001", "2301001", 800m);
            InformesContables.Comprobante(Periodo, 2, 2, "2301001", "1101001", 300m);

            // El doble click del visor en un grupo de un estado IFRS: AbrirDoc con su tag llama a Informe(10).
            var t = InformesContables.Textos(InformesContables.DesdeElVisor((menu, parametros) =>
            {
                // The tag carries the Periodo and the group code 20 set up above. The viewer is
                // disposed once AbrirDoc returns.
                using (var visor = new FrmVisorStimulsoft())
                    typeof(FrmVisorStimulsoft).GetMethod("AbrirDoc", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(visor, new object[] { "OPENDOC @ GRU @ " + Periodo + " @ 2 @ 2 @ 20 @ 0 " });
            }));

            // La cuenta CAPITAL: 300 al debe, 800 al haber, saldo acreedor 500; bajo la cuenta IFRS 3100.
            Assert.Equal(new[] { "2301001" }, t["Datasp_conAnalisisCtaCte_fecha"]);
            Assert.Equal(new[] { "300" }, t["Datasp_conAnalisisCtaCte_debe"]);
            Assert.Equal(new[] { "800" }, t["Datasp_conAnalisisCtaCte_haber"]);
            Assert.Equal(new[] { "3100" }, t["Text52"]);
            Assert.Equal(new[] { "CAPITAL PAGADO IFRS" }, t["Text51"]);
            // Bajo la cuenta IFRS el saldo acreedor va en la columna Haber.
            Assert.Equal(new[] { "0" }, t["Text15"]);
            Assert.Equal(new[] { "500" }, t["Text17"]);
            Assert.Equal(new[] { "-500" }, t["Text27"]);
        }
    }
}
