// FrmProveedores, que abre el boton Proveedores de la ventana principal (BtnProveedores_Click): la ficha de
// cuentas corrientes (FrmCuentasCorrientes, cuyo Load es FrmProveedores_Load) con el tipo de cuenta PROVEEDOR.
using System;

namespace Contabilidad
{
    public class FrmProveedores : FrmCuentasCorrientes
    {
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            cmbTipoCuenta.SelectedValue = 2;
        }
    }
}
