/*
 * Seeds three March cash documents and renders the cash book directly. It checks the row order,
 * the income or expense label, and the flow and result totals.
 */
using System;
using Xunit;

namespace CSharpTests
{
    [Collection("SentBaseDatos")]
    public class InformeLibroCajaTests
    {
        private const int Periodo = 2106;

        private static void Documento(int tipoIngreso, int numero, int rut, int dia, decimal afecto, decimal total)
        {
            // The same numero fills both correlativo and num_documento, and the day sets both the
            // entry and due dates.
            SentBaseDatos.Ejecutar("INSERT INTO cyvEncabezado (tipo_ingreso, mes, periodo, tipo_documento, correlativo, num_documento, rut, fecha_ing, fecha_vto, glosa, monto_afecto, monto_total, nulo) " +
                                       "VALUES (@p0, 3, @p1, 33, @p2, @p2, @p3, @p4, @p4, 'Prueba', @p5, @p6, 0)",
                                       tipoIngreso, Periodo, numero, rut, new DateTime(Periodo, 3, dia), afecto, total);
        }

        [Fact]
        public void LibroDeCajaSumaIngresosEgresosYResultado()
        {
            SentBaseDatos.Ejecutar("DELETE FROM cyvEncabezado WHERE periodo = @p0", Periodo);
            // The two tipo 2 documents print as Ingreso and the tipo 1 document as Egreso. Rows
            // follow the dates, days 5, 6 and 7.
            Documento(2, 101, 11111111, 5, 1000m, 1190m);
            Documento(1, 501, 22222222, 6, 400m, 476m);
            Documento(2, 102, 11111111, 7, 500m, 595m);

            var informe = InformesContables.Cargar("LibroDeCaja.dll");
            informe["RutEmpresa"] = 760000000;
            informe["fecini"] = new DateTime(Periodo, 3, 1);
            informe["fecfin"] = new DateTime(Periodo, 3, 31);
            informe["Condicion"] = 0;
            informe.Render();
            var t = InformesContables.Textos(informe);

            Assert.Equal(new[] { "101", "501", "102" }, t["FOLIO"]);
            Assert.Equal(new[] { "Ingreso", "Egreso", "Ingreso" }, t["TIPO_OPERACION"]);
            // Flows use monto_total: 1190 + 595 = 1785 in, minus 476 out, gives 1309. Results use
            // monto_afecto: 1000 + 500 = 1500, minus 400, gives 1100.
            Assert.Equal(new[] { "1.785" }, t["TOT_MONTO_FLUJO_INGRESOS"]);
            Assert.Equal(new[] { "1.309" }, t["SALDO_FLUJO_CAJA"]);
            Assert.Equal(new[] { "1.500" }, t["TOTAL_INGRESOS"]);
            Assert.Equal(new[] { "1.100" }, t["RESULTADOS"]);
            Assert.False(t.ContainsKey("CORRELATIVO_EGRESOS"));
        }
    }
}
