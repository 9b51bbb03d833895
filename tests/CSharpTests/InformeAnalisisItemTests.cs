/*
 * Seeds April lines carrying item codes on two expense accounts and a balancing credit, then
 * prints the item report from its form twice, once per condition index. Each run checks the
 * per-item, per-account and grand totals and the column alignment of that layout. The private
 * Imprimir helper sets the April range and the condition on FrmInformeItem's controls, looked up
 * by name, then invokes the print handler through the viewer.
 */
using System;
using Contabilidad;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeAnalisisItemTests
    {
        private const int Periodo = 2103;

        /// <summary>
        /// numero is both the comprobante number and the April day of the date. Lines that share a
        /// numero belong to the same comprobante.
        /// </summary>
        private static void Linea(int numero, int linea, string cuenta, decimal debe, decimal haber, int item)
        {
            SentBaseDatos.Ejecutar("INSERT INTO conComprobantes (periodo, tipo, numero, linea, mes, fecha, cuenta, debe, haber, glosa_linea, item) " +
                                       "VALUES (@p0, 2, @p1, @p2, 4, @p3, @p4, @p5, @p6, 'Gasto', @p7)",
                                       Periodo, numero, linea, new DateTime(Periodo, 4, numero), cuenta, debe, haber, item);
        }

        private static Stimulsoft.Report.StiReport Imprimir(int condicion)
        {
            return InformesContables.DesdeElVisor((menu, parametros) =>
            {
                var pantalla = new FrmInformeItem();
                pantalla.Show();
                InformesContables.Control<DevComponents.Editors.DateTimeAdv.DateTimeInput>(pantalla, "DtpDesde").Value = new DateTime(Periodo, 4, 1);
                InformesContables.Control<DevComponents.Editors.DateTimeAdv.DateTimeInput>(pantalla, "DtpHasta").Value = new DateTime(Periodo, 4, 30);
                // The test calls this with 0 for the layout it checks per account and 1 for the
                // one it checks per item.
                InformesContables.Control<DevComponents.DotNetBar.Controls.ComboBoxEx>(pantalla, "CmbCondicion").SelectedIndex = condicion;
                InformesContables.Llamar(pantalla, "BtnImprimir_Click");
            });
        }

        [Fact]
        public void PorCuentaYPorItemSumanLasLineasDeCadaCuentaYDeCadaItemBajoSusTitulos()
        {
            InformesContables.Limpiar(Periodo);
            // Both item codes are deleted before being inserted, so each run adds them afresh.
            SentBaseDatos.Ejecutar("DELETE FROM conItem WHERE codigo IN (7, 8)");
            SentBaseDatos.Ejecutar("INSERT INTO conItem (codigo, descripcion, activo) VALUES (7, 'COMBUSTIBLE', 1)");
            SentBaseDatos.Ejecutar("INSERT INTO conItem (codigo, descripcion, activo) VALUES (8, 'PEAJES', 1)");
            InformesContables.Cuenta(Periodo, "4201001", "GASTOS GENERALES", "", "");
            InformesContables.Cuenta(Periodo, "4201002", "GASTOS DE VIAJE", "", "");
            // Item 7 totals 100 + 50 = 150 and item 8 totals 450. The 600 credit on 1101001
            // carries item 0 and balances the 600 of debits.
            Linea(1, 1, "4201001", 100m, 0m, 7);
            Linea(2, 1, "4201001", 50m, 0m, 7);
            Linea(2, 2, "4201002", 450m, 0m, 8);
            Linea(2, 3, "1101001", 0m, 600m, 0);

            // Movimientos > Informe Item: FrmInformeItem, abril, Por Cuenta (Informe 27) y Por Item.
            var informe = Imprimir(0);
            var t = InformesContables.Textos(informe);

            // Three rows appear, from comprobantes 1, 2 and 2. The item-0 credit line is not among
            // them.
            Assert.Equal(new[] { "1", "2", "2" }, t["Text58"]);
            // Total de cada item en su cabecera, de cada cuenta en su pie y el general.
            Assert.Equal(new[] { "150", "450" }, t["Text48"]);
            Assert.Equal(new[] { "150", "450" }, t["Text81"]);
            Assert.Equal(new[] { "600" }, t["Text84"]);
            // Cada valor bajo su titulo: Debe, Haber, Saldo e Item, y el total de cada cuenta bajo Debe.
            Assert.Equal(InformesContables.Izquierda(informe, "Text51"), InformesContables.Izquierda(informe, "Text61"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text53"), InformesContables.Izquierda(informe, "Text62"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text55"), InformesContables.Izquierda(informe, "Text64"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text56"), InformesContables.Izquierda(informe, "Text65"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text51"), InformesContables.Izquierda(informe, "Text81"));

            // Por Item: el saldo de cada cuenta dentro del item y el haber del item, bajo sus titulos.
            informe = Imprimir(1);
            t = InformesContables.Textos(informe);
            // Item 7 holds only 4201001 and item 8 only 4201002, so each account's saldo inside
            // its item equals that item's total. Neither item has any haber.
            Assert.Equal(new[] { "150", "450" }, t["Text74"]);
            Assert.Equal(new[] { "0", "0" }, t["Text32"]);
            Assert.Equal(InformesContables.Izquierda(informe, "Text20"), InformesContables.Izquierda(informe, "Text74"));
            Assert.Equal(InformesContables.Izquierda(informe, "Text14"), InformesContables.Izquierda(informe, "Text32"));
        }
    }
}
