/*
 * Each menu handler on this parent window opens one report or maintenance window as an MDI child,
 * but only after an access check. A handler builds the child, makes this form an MDI container,
 * stores a module code in the shared static Principal.ModuloCodigo, and asks
 * sentFuncion.Entrar_OpciondeMenu whether the current user, company and system may enter that
 * module. A zero result stops with a denial box. Otherwise the child is shown, its action buttons
 * are passed by reference to a permission routine and then copied back into the child, and a
 * second box appears when that routine returns false.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Funcion;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using sentAdecuacion;
namespace Contabilidad
{
    public partial class MDIContabilidad : Form
    {
        /// <summary>
        /// Opens the Vendedor window. It is the only handler here that passes eight navigation and
        /// editing buttons to Otorgarpermisos_sin_reporte; every other handler passes a single
        /// button to Otorgarpermisos_reportes.
        /// </summary>
        private void VendedorToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The child is created before the access check, so on denial the instance exists but
            // is never shown.
            Vendedor vendedor = new Vendedor();
            // WinForms throws when MdiParent is set to a form that is not an MDI container, so
            // this flag has to be true before the next line runs. Setting it again on later
            // clicks, when it is already true, changes nothing.
            this.IsMdiContainer = true;
            vendedor.MdiParent = this;
            // Principal.ModuloCodigo is static state shared with other code and is overwritten on
            // every click, so it holds the code of the option opened most recently, here
            // "Vendedor".
            Principal.ModuloCodigo = "Vendedor";
            // Only an exact zero from the access query denies entry; any other value falls through
            // to opening the window. NumSistemas is turned into text with the Visual Basic
            // conversion, so a value of 2 is sent as "2".
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // The window is made visible before the permission routine receives its buttons,
                // so the routine works on controls of a form that is already on screen.
                vendedor.Show();
                // The buttons are copied into locals so the permission routine gets ref variables
                // it can reassign. The assignments after the call carry whatever the routine left
                // in these locals back to the form.
                Button cmdAnterior = vendedor.cmdAnterior;
                Button cmdPrimero = vendedor.cmdPrimero;
                Button cmdSiguiente = vendedor.cmdSiguiente;
                Button cmdUltimo = vendedor.cmdUltimo;
                Button cmdEliminar = vendedor.cmdEliminar;
                Button cmdbuscar = vendedor.cmdbuscar;
                Button cmdNuevo = vendedor.cmdNuevo;
                Button cmdModificar = vendedor.cmdModificar;
                // The four string arguments are fixed names passed unchanged on every call in this
                // file. The eight ref buttons all have the type Button, so a swap in their order
                // would still compile; their order must match the routine's parameter list.
                bool permitido = this.sentFuncion.Otorgarpermisos_sin_reporte(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdAnterior, ref cmdPrimero, ref cmdSiguiente, ref cmdUltimo, ref cmdEliminar, ref cmdbuscar, ref cmdNuevo, ref cmdModificar, Principal.EmpCodigo);
                // Writing back each local means the form keeps any button that was replaced
                // through a ref parameter. If the routine left a local untouched, this simply
                // stores the same object again.
                vendedor.cmdModificar = cmdModificar;
                vendedor.cmdNuevo = cmdNuevo;
                vendedor.cmdbuscar = cmdbuscar;
                vendedor.cmdEliminar = cmdEliminar;
                vendedor.cmdUltimo = cmdUltimo;
                vendedor.cmdSiguiente = cmdSiguiente;
                vendedor.cmdPrimero = cmdPrimero;
                vendedor.cmdAnterior = cmdAnterior;
                // A false result only shows a message. The window stays open with whatever button
                // state the routine produced.
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the account-ordering window. Its single guarded button is cmdEstablecer, and
        /// access is looked up under the module code "OrdenCuentas".
        /// </summary>
        private void OrdenDeCuentasToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OrdenCuentas ordenCuentas = new OrdenCuentas();
            this.IsMdiContainer = true;
            ordenCuentas.MdiParent = this;
            Principal.ModuloCodigo = "OrdenCuentas";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // As in the other handlers, the window is shown first and permissions are applied
                // to it afterwards.
                ordenCuentas.Show();
                Button cmdEstablecer = ordenCuentas.cmdEstablecer;
                // This uses the reports variant of the permission routine, which takes one button
                // by ref where the Vendedor handler passes eight.
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdEstablecer, Principal.EmpCodigo);
                // Copies the possibly reassigned button back into the form's member.
                ordenCuentas.cmdEstablecer = cmdEstablecer;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the importer window but checks access under the module code "RangoLibroMayor", the
        /// same code the general-ledger handler uses. One module entry therefore grants or refuses
        /// both menu options together.
        /// </summary>
        private void ImportarPlanComoModeloToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Importador importador = new Importador();
            this.IsMdiContainer = true;
            importador.MdiParent = this;
            Principal.ModuloCodigo = "RangoLibroMayor";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                importador.Show();
                // cmdImportar is the only importer control passed to the permission routine; other
                // controls on that form are not touched here.
                Button cmdImportar = importador.cmdImportar;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdImportar, Principal.EmpCodigo);
                importador.cmdImportar = cmdImportar;
                // When the routine returns false the importer stays open and the user only gets
                // this notice.
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the general-ledger range window, with cmdMostrar as its guarded button.
        /// </summary>
        private void LibroMayorToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoLibroMayor rangoLibroMayor = new RangoLibroMayor();
            this.IsMdiContainer = true;
            rangoLibroMayor.MdiParent = this;
            // This code is shared with the importer handler, so changing the access entry for it
            // affects both windows.
            Principal.ModuloCodigo = "RangoLibroMayor";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                rangoLibroMayor.Show();
                Button cmdMostrar = rangoLibroMayor.cmdMostrar;
                // The button is passed by ref through a local and written back on the next line,
                // following the same pattern as every other report handler.
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdMostrar, Principal.EmpCodigo);
                rangoLibroMayor.cmdMostrar = cmdMostrar;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the journal range window. The module code "LibroDiario" differs from the form
        /// class name RangoLibroDiario, and the access entry is found by the code, not by the
        /// class.
        /// </summary>
        private void LibroDiarioToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoLibroDiario rangoLibroDiario = new RangoLibroDiario();
            this.IsMdiContainer = true;
            rangoLibroDiario.MdiParent = this;
            Principal.ModuloCodigo = "LibroDiario";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                rangoLibroDiario.Show();
                // cmdRango is the guarded button here and in every handler below.
                Button cmdRango = rangoLibroDiario.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoLibroDiario.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the entry-control window, and unlike most handlers it prepares the child's
        /// controls before showing it.
        /// </summary>
        private void ControlDeAsientosToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoControlDeAsientos rangoControlDeAsientos = new RangoControlDeAsientos();
            this.IsMdiContainer = true;
            rangoControlDeAsientos.MdiParent = this;
            Principal.ModuloCodigo = "RangoControlDeAsientos";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // The caption is set in code rather than taken from the form, so the window reads
                // "Control de Asientos" whatever its default text is.
                rangoControlDeAsientos.Text = "Control de Asientos";
                // SetItemChecked and SelectedIndex with index 0 throw ArgumentOutOfRangeException
                // on an empty list. This line therefore relies on CheckedListBox1 already holding
                // at least one item right after construction.
                rangoControlDeAsientos.CheckedListBox1.SetItemChecked(0, true);
                rangoControlDeAsientos.CheckedListBox1.SelectedIndex = 0;
                // Both boxes are emptied so that any default text on the form is cleared and the
                // window opens with a blank range.
                rangoControlDeAsientos.TextBox1.Text = "";
                rangoControlDeAsientos.TextBox2.Text = "";
                // Showing the window only after this setup means it first appears with the first
                // item checked and selected and both boxes empty.
                rangoControlDeAsientos.Show();
                Button cmdRango = rangoControlDeAsientos.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoControlDeAsientos.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the purchase-book window using the RangoLibroComprasIva class. Access is checked
        /// under "RangoLibroCompras", the same code used by the handlers below that open
        /// RangoLibroCompras, so a single module entry governs all of these purchase options.
        /// </summary>
        private void LibroDeComprasToolStripMenuItem3_Click(object sender, EventArgs e)
        {
            RangoLibroComprasIva rangoLibroComprasIva = new RangoLibroComprasIva();
            this.IsMdiContainer = true;
            rangoLibroComprasIva.MdiParent = this;
            Principal.ModuloCodigo = "RangoLibroCompras";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // Different purchase menu items share window classes, and the caption is what
                // tells them apart on screen.
                rangoLibroComprasIva.Text = "Libro de Compras";
                rangoLibroComprasIva.Show();
                Button cmdRango = rangoLibroComprasIva.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoLibroComprasIva.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens RangoLibroCompras with a multi-VAT caption. The form class, module code and
        /// guarded button are the same as in the next several handlers; only the caption assigned
        /// below differs.
        /// </summary>
        private void LibroComprasMultiIVAToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoLibroCompras rangoLibroCompras = new RangoLibroCompras();
            this.IsMdiContainer = true;
            rangoLibroCompras.MdiParent = this;
            Principal.ModuloCodigo = "RangoLibroCompras";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // Apart from this caption, the window is indistinguishable from the ones opened by
                // the other RangoLibroCompras handlers.
                rangoLibroCompras.Text = "Libro de Compras MIVA";
                rangoLibroCompras.Show();
                Button cmdRango = rangoLibroCompras.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoLibroCompras.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Sets the same caption and module code as the LibroDeComprasTipoDeGasto handler that
        /// follows, so these two menu items open identical windows.
        /// </summary>
        private void LibroComprasTipoDeGastoToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoLibroCompras rangoLibroCompras = new RangoLibroCompras();
            this.IsMdiContainer = true;
            rangoLibroCompras.MdiParent = this;
            Principal.ModuloCodigo = "RangoLibroCompras";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // This caption string also appears in the next handler, so a text change must be
                // made in both places to keep them the same.
                rangoLibroCompras.Text = "Libro de Compras - Tipo de Gasto";
                rangoLibroCompras.Show();
                Button cmdRango = rangoLibroCompras.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoLibroCompras.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Same steps and caption as the LibroComprasTipoDeGasto handler above.
        /// </summary>
        private void LibroDeComprasTipoDeGastoToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoLibroCompras rangoLibroCompras = new RangoLibroCompras();
            this.IsMdiContainer = true;
            rangoLibroCompras.MdiParent = this;
            Principal.ModuloCodigo = "RangoLibroCompras";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // Matches the caption set by the previous handler.
                rangoLibroCompras.Text = "Libro de Compras - Tipo de Gasto";
                rangoLibroCompras.Show();
                Button cmdRango = rangoLibroCompras.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoLibroCompras.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the purchase sub-journal range window, checked under its own module code
        /// "RangoSubDiarioCompra" rather than the shared purchase-book code.
        /// </summary>
        private void SubDiarioLibroDeComprasToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoSubDiarioCompra rangoSubDiarioCompra = new RangoSubDiarioCompra();
            this.IsMdiContainer = true;
            rangoSubDiarioCompra.MdiParent = this;
            Principal.ModuloCodigo = "RangoSubDiarioCompra";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // The caption is set in code, so it overrides whatever text the form sets for
                // itself.
                rangoSubDiarioCompra.Text = "Rango SubDiario Compra Multicuenta";
                rangoSubDiarioCompra.Show();
                Button cmdRango = rangoSubDiarioCompra.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoSubDiarioCompra.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens RangoLibroCompras captioned as a multi-account load control. Access still goes
        /// through "RangoLibroCompras", so a user who may open any purchase book may open this as
        /// well.
        /// </summary>
        private void ControlDeCargaLibroDeComprasToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoLibroCompras rangoLibroCompras = new RangoLibroCompras();
            this.IsMdiContainer = true;
            rangoLibroCompras.MdiParent = this;
            Principal.ModuloCodigo = "RangoLibroCompras";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                rangoLibroCompras.Text = "Control de Libro de Compras Multi Cuentas";
                rangoLibroCompras.Show();
                Button cmdRango = rangoLibroCompras.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoLibroCompras.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens RangoLibroCompras captioned "Libro Mayor Compendio". Access is checked under the
        /// purchase-book code, not under the general-ledger code "RangoLibroMayor".
        /// </summary>
        private void LibroCompraMayorCompendioToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoLibroCompras rangoLibroCompras = new RangoLibroCompras();
            this.IsMdiContainer = true;
            rangoLibroCompras.MdiParent = this;
            Principal.ModuloCodigo = "RangoLibroCompras";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // Only this caption tells this window apart from the other RangoLibroCompras
                // windows.
                rangoLibroCompras.Text = "Libro Mayor Compendio";
                rangoLibroCompras.Show();
                Button cmdRango = rangoLibroCompras.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoLibroCompras.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the sales-book window using the RangoLibroVentasNotaCredito class, even though the
        /// local is named rangoLibroVentasIva. Its module code "RangoLibroVentas" is shared with
        /// the next handler.
        /// </summary>
        private void LibroDeVentasToolStripMenuItem3_Click(object sender, EventArgs e)
        {
            RangoLibroVentasNotaCredito rangoLibroVentasIva = new RangoLibroVentasNotaCredito();
            this.IsMdiContainer = true;
            rangoLibroVentasIva.MdiParent = this;
            Principal.ModuloCodigo = "RangoLibroVentas";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // The caption distinguishes this from the multi-VAT sales window, which uses the
                // same class and module code.
                rangoLibroVentasIva.Text = "Libro de Ventas";
                rangoLibroVentasIva.Show();
                Button cmdRango = rangoLibroVentasIva.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoLibroVentasIva.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the same RangoLibroVentasNotaCredito class as the previous handler; only the
        /// caption assigned below differs.
        /// </summary>
        private void LibroVentasMultiIVAToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoLibroVentasNotaCredito rangoLibroVentas = new RangoLibroVentasNotaCredito();
            this.IsMdiContainer = true;
            rangoLibroVentas.MdiParent = this;
            Principal.ModuloCodigo = "RangoLibroVentas";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // With class, module code and guarded button identical, this caption is the only
                // difference from the plain sales-book window.
                rangoLibroVentas.Text = "Libro de Ventas MIMC";
                rangoLibroVentas.Show();
                Button cmdRango = rangoLibroVentas.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoLibroVentas.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the sales sub-journal range window, checked under its own module code
        /// "RangoSubDiarioVenta".
        /// </summary>
        private void SubDiarioLibroVentasToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoSubDiarioVenta rangoSubDiarioVenta = new RangoSubDiarioVenta();
            this.IsMdiContainer = true;
            rangoSubDiarioVenta.MdiParent = this;
            Principal.ModuloCodigo = "RangoSubDiarioVenta";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // The caption is set in code before the window is shown, so it appears with this
                // title from the start.
                rangoSubDiarioVenta.Text = "Rango SubDiario Venta Multicuentas";
                rangoSubDiarioVenta.Show();
                Button cmdRango = rangoSubDiarioVenta.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoSubDiarioVenta.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the inventory-book window, class RangoConInventario. Access is looked up under
        /// "ConInventario", which does not match the class name.
        /// </summary>
        private void LibroInventarioToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoConInventario rangoConInventario = new RangoConInventario();
            this.IsMdiContainer = true;
            rangoConInventario.MdiParent = this;
            Principal.ModuloCodigo = "ConInventario";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                // No controls are prepared here, so the window opens in whatever state its own
                // constructor leaves it.
                rangoConInventario.Show();
                Button cmdRango = rangoConInventario.cmdRango;
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoConInventario.cmdRango = cmdRango;
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }

        /// <summary>
        /// Opens the balance-sheet range window under the module code "Balances", following the
        /// same check, show, permission and write-back order as the other report handlers.
        /// </summary>
        private void BalancesToolStripMenuItem_Click(object sender, EventArgs e)
        {
            RangoBalances rangoBalances = new RangoBalances();
            this.IsMdiContainer = true;
            rangoBalances.MdiParent = this;
            Principal.ModuloCodigo = "Balances";
            if (this.sentFuncion.Entrar_OpciondeMenu(Principal.UsuCodigo, Principal.ModuloCodigo, Principal.EmpCodigo, Conversions.ToString(Principal.NumSistemas)) == 0L)
            {
                Interaction.MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso");
            }
            else
            {
                rangoBalances.Show();
                Button cmdRango = rangoBalances.cmdRango;
                // As in every report handler, the permission routine gets the button only after
                // the window is visible, and the local is copied back on the next line.
                bool permitido = this.sentFuncion.Otorgarpermisos_reportes(Principal.ModuloCodigo, Conversions.ToString(Principal.NumSistemas), Principal.UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", ref cmdRango, Principal.EmpCodigo);
                rangoBalances.cmdRango = cmdRango;
                // A refused permission leaves the balance window open and only reports the fact to
                // the user.
                if (!permitido)
                {
                    Interaction.MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error");
                }
            }
        }
    }
}
