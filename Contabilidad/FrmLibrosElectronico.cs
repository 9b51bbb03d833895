using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>
    /// Libros electronicos de compras y ventas: el libro del año y mes elegidos se escribe en el formato
    /// elegido (Acepta, Signature, DBNet) por ClsLibroCompraConta / ClsLibroVentaConta, en la carpeta de
    /// VenParametros.directorio3; LblInfo y FrmConteo muestran el avance.
    /// </summary>
    public partial class FrmLibrosElectronico
    {
        public FrmLibrosElectronico()
        {
            Load += FrmLibrosElectronico_Load;
            InitializeComponent();
        }

        private void FrmLibrosElectronico_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            TxtPeriodo.Value = parametros.Periodo;
            if (parametros.Mes >= 1 && parametros.Mes <= 12)
                CmbMes.SelectedIndex = parametros.Mes - 1;
            CmbLibro.SelectedIndex = 0;
            CmbFormato.SelectedIndex = 0;
            LblInfo.Text = "";
        }

        /// <summary>
        /// Escribe el libro (0 compras, 1 ventas) en el formato (0 Acepta, 1 Signature, 2 DBNet) del
        /// periodo y mes. DBNet es solo de ventas. Falso cuando el libro de compras no se escribio.
        /// </summary>
        public bool Generar(int libro, int formato, int periodo, int mes)
        {
            bool generado = true;
            My.MyProject.Forms.FrmConteo.CircularProgress1.Maximum = 100;
            My.MyProject.Forms.FrmConteo.CircularProgress1.Value = 0;
            My.MyProject.Forms.FrmConteo.Show();
            try
            {
                if (libro == 0)
                {
                    var compras = new ClsLibroCompraConta();
                    if (formato == 0)
                        generado = compras.Archivo_Acepta(periodo, mes);
                    else if (formato == 1)
                        generado = compras.Archivo_Signature(periodo, mes);
                    else
                        generado = false;
                }
                else
                {
                    // Los libros de ventas avisan su resultado con sus propios mensajes.
                    var ventas = new ClsLibroVentaConta();
                    if (formato == 0)
                        ventas.Archivo_Acepta(periodo, mes);
                    else if (formato == 1)
                        ventas.Archivo_Signature(mes);
                    else
                        ventas.Archivo_DBNet(mes);
                }
            }
            finally
            {
                My.MyProject.Forms.FrmConteo.Hide();
                LblInfo.Text = "";
            }
            return generado;
        }

        private void BtnGenerar_Click(object sender, EventArgs e)
        {
            if (CmbLibro.SelectedIndex == 0 && CmbFormato.SelectedIndex == 2)
            {
                MdlVariables.Alerta_Msgbox("El formato DBNet es solo para el libro de ventas", "Alerta");
                return;
            }
            BtnGenerar.Enabled = false;
            try
            {
                Generar(CmbLibro.SelectedIndex, CmbFormato.SelectedIndex, Conversions.ToInteger(TxtPeriodo.Value), CmbMes.SelectedIndex + 1);
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox("Problemas al Generar Archivo " + ex.Message, "Alerta");
            }
            finally
            {
                BtnGenerar.Enabled = true;
            }
        }
    }
}
