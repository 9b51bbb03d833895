/*
 * Wires the Load handler, creates the connection and Panama helpers and a tooltip, clears the six
 * data flags, then builds the controls. ParametrosCon, ParametrosRend and Ini are created later,
 * on Load.
 */
using System;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;

namespace Contabilidad
{
    public partial class FrmParametros
    {
        public FrmParametros()
        {
            this.Load += new EventHandler(FrmParametros_Load);
            oConexion = new ClsConexion();
            unPanama = new ClsPanama(MdlVariables.StrCon);
            _ToolTip = new DevComponents.DotNetBar.ToolTip();

            datosDescuadre = false;
            datosCuenta = false;
            datosCtaCte = false;
            datosMarcas = false;
            datosItem = false;
            datosUnineg = false;

            InitializeComponent();
        }
    }
}
