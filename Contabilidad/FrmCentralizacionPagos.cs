using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Centralizacion de los pagos de ventas (VENPAGOS): fechas, sucursal, unidad de negocio y el
    /// cierre de caja (ayuCierres) abren un comprobante con generacentralizacion; al grabarlo el
    /// comprobante llama a Marcar, que deja el cierre con su comprobante (MarcaCentralizacion).
    /// </summary>
    public partial class FrmCentralizacionPagos : DevComponents.DotNetBar.Office2007Form
    {
        private ClsComprobante Comprobante;

        public FrmCentralizacionPagos()
        {
            Load += FrmCentralizacionPagos_Load;
            InitializeComponent();
        }

        private void FrmCentralizacionPagos_Load(object sender, EventArgs e)
        {
            Comprobante = new ClsComprobante(MdlVariables.StrCon);
            DtpFecIni.Value = DateAndTime.DateSerial(DateTime.Today.Year, DateTime.Today.Month, 1);
            DtpFecFin.Value = DateTime.Today;
            TxtSucursal.Text = "0";
            TxtUnidad.Text = "0";
            TxtCierre.Text = "0";
        }

        private void BtnCierre_Click(object sender, EventArgs e)
        {
            MdlVariables.retornoInteger = 0L;
            ayuCierres ayuda = new ayuCierres();
            ayuda.FecInicio = DtpFecIni.Value;
            ayuda.FecTermino = DtpFecFin.Value;
            ayuda.ShowDialog();
            ayuda.Dispose();
            if (MdlVariables.retornoInteger != 0L)
                TxtCierre.Text = MdlVariables.retornoInteger.ToString();
        }

        private void BtnGenerar_Click(object sender, EventArgs e)
        {
            frmComprobante frm = new frmComprobante();
            frm.generacentralizacion = true;
            frm.tipocentralizacion = "VENPAGOS";
            frm.centralizacionPagos = this;
            frm.Show();
            frm.DtpFecha.Value = DtpFecFin.Value;
            frm.TxtGlosa.Text = "Centralización Pagos " + DtpFecIni.Value.ToShortDateString() + " al " + DtpFecFin.Value.ToShortDateString();
            frm.Activate();
        }

        /// <summary>Marca los pagos del rango (y el cierre elegido) con el comprobante grabado.</summary>
        internal bool Marcar(int tipo, int numero, DateTime fecha)
        {
            return Comprobante.MarcaCentralizacion("VENPAGOS", DtpFecIni.Value.ToShortDateString(), DtpFecFin.Value.ToShortDateString(),
                tipo, numero, fecha.ToShortDateString(), Conversions.ToInteger(Conversion.Val(TxtSucursal.Text)),
                Conversions.ToInteger(Conversion.Val(TxtUnidad.Text)), 0, Conversions.ToInteger(Conversion.Val(TxtCierre.Text)));
        }
    }
}
