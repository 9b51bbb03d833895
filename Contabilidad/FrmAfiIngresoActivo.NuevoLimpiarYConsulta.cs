/*
 * Clears and loads the fixed-asset entry form. Nuevo and Limpiar blank the same fields and differ
 * only in the ID box: Nuevo writes "*" and locks it for a new asset, while Limpiar empties and
 * unlocks it so an existing ID can be typed. Consulta reads the asset whose ID is in TxbID, fills
 * the form and looks up descriptions for its related codes (group, subgroup, business unit,
 * article, location and branch, responsible person, account, supplier and purchase document). The
 * shared rule is that "*" or "" in TxbID means no asset is loaded; Consulta and the write-off
 * button both check for it.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmAfiIngresoActivo : DevComponents.DotNetBar.Office2007RibbonForm
    {
        /// <summary>
        /// The button on the check-digit box opens the same client search as F4 on the RUT box,
        /// using the two-argument constructor, and puts the chosen code into TxbRutcyv.
        /// </summary>
        private void TxbDvcyv_ButtonCustomClick(object sender, System.EventArgs e)
        {
            MdlVariables.codigocte = null;
            var Ayuda = new PrixusAyudantes.AyuClientes(MdlVariables.StrCon, lblnombrefantasia.Text);
            Ayuda.ShowDialog();
            MdlVariables.codigocte = Ayuda.Codigo;
            System.Windows.Forms.Application.DoEvents();
            // IIf turns a null code into "", so null and empty both count as no selection.
            if (Conversions.ToString(Interaction.IIf(MdlVariables.codigocte is null, "", MdlVariables.codigocte)) != "")
            {
                TxbRutcyv.Text = MdlVariables.codigocte;
                TxbRutcyv.Focus();
                CmbTipoDocumentocyv.Focus();
            }
        }

        /// <summary>
        /// Prepares the form for a new asset. It reads the parameters again, blanks the entry
        /// fields, sets the main date pickers to now, puts "*" in the ID box and starts at the
        /// internal code. An error is shown as its bare message.
        /// </summary>
        void Nuevo()
        {
            try
            {
                // Reads the parameters again so the current period is up to date each time the
                // form is reused.
                parametrosCon.Leer();
                DtpFechaIngreso.Value = DateAndTime.Now;
                // "*" is the new-asset marker that Consulta and BtnDarBaja_Click_1 check for.
                // Disabling the box stops the user from typing over it.
                TxbID.Text = "*";
                TxbID.Enabled = false;
                TxbNombre.Text = "";
                TxbDescripcion.Text = "";
                TxbNumeroSerie.Text = "";
                TxbCodBarra.Text = "";
                TxbGrupo.Text = "";
                TxbGrupoDesc.Text = "";
                TxbCodigoInterno.Text = "";
                TxbUnineg.Text = "";
                TxbUninegDesc.Text = "";
                TxbSubGrupo.Text = "";
                TxbSubGrupoDesc.Text = "";
                TxbOrdenCompra.Text = "";
                DtpFechaCompra.Value = DateAndTime.Now;
                TxbCostoCompra.Text = "";
                TxbCodbus.Text = "";
                TxbCodbusDesc.Text = "";
                TxbValorResidual.Text = "";
                CmbMetodoDepre.SelectedIndex = 0;
                DtpFecUltimaDepre.Value = DateAndTime.Now;
                TxbVidaUtil.Text = "";
                TxbUbicacion.Text = "";
                TxbUbiDescripcion.Text = "";
                TxbSucursal.Text = "";
                TxbSucDesc.Text = "";
                TxbDepartamento.Text = "";
                TxbDepDesc.Text = "";
                TxbResponsable.Text = "";
                TxbRespDescripcion.Text = "";
                TxbCuenta.Text = "";
                TxbCuentaDescripcion.Text = "";
                // Guarded by the item count because setting SelectedIndex to 0 on an empty
                // ComboBox throws ArgumentOutOfRangeException.
                if (CmbEstado.Items.Count > 0)
                    CmbEstado.SelectedIndex = 0;
                TxbRutcyv.Text = "";
                TxbDvcyv.Text = "";
                TxbRutcyvDesc.Text = "";
                CmbTipoDocumentocyv.SelectedIndex = 0;
                TxbDocumentocyv.Text = "";
                // DateTime.MinValue stands for the blank purchase-document dates until a document
                // is read.
                DtpFechaDeccyv.Value = DateTime.MinValue;
                DtpFechaVencimientocyv.Value = DateTime.MinValue;
                TxbMontocyv.Text = "";
                ChkManejaMantencion.Checked = false;
                ChkPermiteMovimientos.Checked = false;
                TxbCantidad.Text = "";
                LblEstado.Text = "";
                LblEstado.Visible = false;
                cantidadActivo = 0;
                TxbID.Text = "*";
                TxbID.Enabled = false;
                // Focus starts at the internal code because a new asset's ID is not typed.
                TxbCodigoInterno.Focus();
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
        }

        /// <summary>
        /// Clears the form for looking up an existing asset. The field resets match Nuevo, but the
        /// ID box is left empty, enabled and selected, so an ID can be typed and then loaded by
        /// Consulta.
        /// </summary>
        void Limpiar()
        {
            try
            {
                parametrosCon.Leer();
                DtpFechaIngreso.Value = DateAndTime.Now;
                TxbNombre.Text = "";
                TxbDescripcion.Text = "";
                TxbNumeroSerie.Text = "";
                TxbCodBarra.Text = "";
                TxbGrupo.Text = "";
                TxbGrupoDesc.Text = "";
                TxbCodigoInterno.Text = "";
                TxbUnineg.Text = "";
                TxbUninegDesc.Text = "";
                TxbSubGrupo.Text = "";
                TxbSubGrupoDesc.Text = "";
                TxbOrdenCompra.Text = "";
                DtpFechaCompra.Value = DateAndTime.Now;
                TxbCostoCompra.Text = "";
                TxbCodbus.Text = "";
                TxbCodbusDesc.Text = "";
                TxbValorResidual.Text = "";
                CmbMetodoDepre.SelectedIndex = 0;
                DtpFecUltimaDepre.Value = DateAndTime.Now;
                TxbVidaUtil.Text = "";
                TxbUbicacion.Text = "";
                TxbUbiDescripcion.Text = "";
                TxbSucursal.Text = "";
                TxbSucDesc.Text = "";
                TxbDepartamento.Text = "";
                TxbDepDesc.Text = "";
                TxbResponsable.Text = "";
                TxbRespDescripcion.Text = "";
                TxbCuenta.Text = "";
                TxbCuentaDescripcion.Text = "";
                if (CmbEstado.Items.Count > 0)
                    CmbEstado.SelectedIndex = 0;
                TxbRutcyv.Text = "";
                TxbDvcyv.Text = "";
                TxbRutcyvDesc.Text = "";
                CmbTipoDocumentocyv.SelectedIndex = 0;
                TxbDocumentocyv.Text = "";
                DtpFechaDeccyv.Value = DateTime.MinValue;
                DtpFechaVencimientocyv.Value = DateTime.MinValue;
                TxbMontocyv.Text = "";
                ChkManejaMantencion.Checked = false;
                ChkPermiteMovimientos.Checked = false;
                TxbCantidad.Text = "";
                LblEstado.Text = "";
                LblEstado.Visible = false;
                cantidadActivo = 0;
                // "" instead of "*" here means Consulta's guard treats the box as empty until the
                // user types an ID.
                TxbID.Text = "";
                TxbID.Enabled = true;
                TxbID.Select();
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox("Error al Limpiar: " + ex.Message, "Error al Limpiar");
            }
        }

        /// <summary>
        /// Loads the asset whose number is in TxbID. If the box holds "*" or "", it switches to
        /// new-asset mode instead, writing "*" and locking the box.
        /// </summary>
        void Consulta()
        {
            try
            {
                // Uses the same guard as the write-off button. The non-short-circuit & evaluates
                // both comparisons, which has no effect here since neither has side effects.
                if (Operators.CompareString(TxbID.Text, "*", false) != 0 & Operators.CompareString(TxbID.Text, "", false) != 0)
                {
                    var AfiBien = new ClsAfiBienes();
                    // Non-numeric text makes Conversions.ToInteger throw, and the catch at the end
                    // shows it as an alert.
                    AfiBien.Id = Conversions.ToInteger(TxbID.Text);
                    if (!AfiBien.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Bien no Existe", "Alerta");
                        TxbID.Focus();
                    }
                    else
                    {
                        // A written-off asset cannot be saved, deleted or written off again.
                        // Consulta itself never re-enables these buttons.
                        if (AfiBien.DeBaja)
                        {
                            BtnGuardar.Enabled = false;
                            BtnEliminar.Enabled = false;
                            BtnDarBaja.Enabled = false;
                        }

                        // The quantity comes from a CantidadActivo call on the loaded asset, not
                        // from a stored property.
                        TxbCantidad.Text = Conversions.ToString(AfiBien.CantidadActivo());
                        DtpFechaIngreso.Value = AfiBien.FechaIngreso;
                        TxbID.Enabled = false;
                        TxbNombre.Text = AfiBien.Nombre;
                        TxbDescripcion.Text = AfiBien.Descripcion;
                        TxbNumeroSerie.Text = AfiBien.NumeroSerie;
                        TxbCodBarra.Text = AfiBien.CodigoBarra;
                        // Unlike the fields further down, a group of 0 is shown as "0" rather than
                        // left blank.
                        TxbGrupo.Text = Conversions.ToString(AfiBien.Grupo);
                        if (AfiBien.Grupo > 0)
                        {
                            var AfiGrupo = new ClsAfiGrupo();
                            AfiGrupo.Id = AfiBien.Grupo;
                            if (AfiGrupo.Leer())
                                TxbGrupoDesc.Text = AfiGrupo.Nombre;
                        }

                        TxbCodigoInterno.Text = AfiBien.CodigoInterno;
                        // A business unit of 0 is shown blank, and the name lookup below runs only
                        // for positive codes.
                        if (AfiBien.UniNeg == 0)
                            TxbUnineg.Text = "";
                        else
                        {
                            TxbUnineg.Text = Conversions.ToString(AfiBien.UniNeg);
                        }

                        if (AfiBien.UniNeg > 0)
                        {
                            var UniNeg = new UniNeg(MdlVariables.StrCon);
                            // The key is read back from the box just filled, so the lookup uses
                            // exactly what is displayed.
                            UniNeg.codcen = Conversions.ToString(Conversions.ToInteger(TxbUnineg.Text));
                            if (UniNeg.Leer())
                                TxbUninegDesc.Text = UniNeg.nomcen;
                        }

                        TxbSubGrupo.Text = Conversions.ToString(AfiBien.Subgrupo);
                        if (AfiBien.Subgrupo > 0)
                        {
                            var AfiSubGrupo = new ClsAfiSubGrupo();
                            AfiSubGrupo.Id = AfiBien.Subgrupo;
                            // A subgroup is identified by its own id together with its group, so
                            // IdGrupo must be set before Leer.
                            AfiSubGrupo.IdGrupo = AfiBien.Grupo;
                            if (AfiSubGrupo.Leer())
                                TxbSubGrupoDesc.Text = AfiSubGrupo.Nombre;
                        }

                        // IIf shows an order number of 0 as a blank box; any other value is shown
                        // as the number, so 4512 becomes "4512".
                        TxbOrdenCompra.Text = Conversions.ToString(Interaction.IIf(AfiBien.OrderCompra == 0, "", AfiBien.OrderCompra));
                        DtpFechaCompra.Value = AfiBien.FechaCompra;
                        // A cost of 0 shows as blank; any other cost shows with two decimals, so
                        // 1500 becomes "1,500.00" under a culture that groups with commas. IIf
                        // evaluates ToString("N2") in both cases.
                        TxbCostoCompra.Text = Conversions.ToString(Interaction.IIf(AfiBien.CostoCompra == (decimal)0, "", AfiBien.CostoCompra.ToString("N2")));
                        TxbCodbus.Text = AfiBien.Codbus;
                        if (Operators.CompareString(TxbCodbus.Text, "", false) != 0)
                        {
                            var Articulos = new Articulos(MdlVariables.StrCon);
                            // The article key goes to Leer through the shared
                            // MdlVariables.codigobus, not through a property of Articulos. The
                            // variable keeps this value after Consulta returns.
                            MdlVariables.codigobus = TxbCodbus.Text;
                            if (Articulos.Leer())
                                TxbCodbusDesc.Text = Articulos.nomart;
                        }

                        TxbValorResidual.Text = Conversions.ToString(Interaction.IIf(AfiBien.ValorResidual == (decimal)0, "", AfiBien.ValorResidual.ToString("N2")));
                        CmbMetodoDepre.SelectedValue = AfiBien.MetodoDepreciacion;
                        DtpFecUltimaDepre.Value = AfiBien.FechaUltimaDepreciacion;
                        TxbVidaUtil.Text = Conversions.ToString(AfiBien.VidaUtil);
                        TxbUbicacion.Text = Conversions.ToString(Interaction.IIf(AfiBien.Ubicacion == 0, "", AfiBien.Ubicacion));
                        // The location box was just filled, so it is parsed back as the lookup
                        // key. The branch fields are filled only when the location is found and
                        // LeerSucursal also succeeds.
                        if (AfiBien.Ubicacion > 0)
                        {
                            var Ubicaciones = new ClsAfiUbicaciones();
                            Ubicaciones.Id = Conversions.ToInteger(TxbUbicacion.Text);
                            if (Ubicaciones.Leer())
                            {
                                TxbUbiDescripcion.Text = Ubicaciones.Nombre;
                                if (Ubicaciones.LeerSucursal())
                                {
                                    TxbSucursal.Text = Conversions.ToString(Ubicaciones.Sucursal);
                                    TxbSucDesc.Text = Ubicaciones.SucursalDesc;
                                }
                            }
                        }

                        TxbDepartamento.Text = Conversions.ToString(AfiBien.Departamento);
                        if (string.IsNullOrEmpty(TxbDepartamento.Text))
                            AfiBien.Departamento = 0;
                        // The department description comes from the asset object's own
                        // LeerDepartamento call, not from a separate lookup class.
                        TxbDepDesc.Text = AfiBien.LeerDepartamento();
                        TxbResponsable.Text = Conversions.ToString(Interaction.IIf(AfiBien.Responsable == 0, "", AfiBien.Responsable));
                        // The responsible person's name is looked up only for positive codes; 0
                        // stays blank.
                        if (AfiBien.Responsable > 0)
                        {
                            var Respon = new ClsAfiResponsables();
                            Respon.Id = AfiBien.Responsable;
                            if (Respon.Leer())
                                TxbRespDescripcion.Text = Respon.Nombre;
                        }

                        TxbCuenta.Text = AfiBien.CuentaContable;
                        if (Operators.CompareString(AfiBien.CuentaContable, "", false) != 0)
                        {
                            var PlandeCuentas = new ClsPlandeCuentas(MdlVariables.StrCon);
                            // Parameters are read again to get the current period, and the account
                            // is read for that period.
                            parametrosCon.Leer();
                            PlandeCuentas.Cuenta = AfiBien.CuentaContable;
                            PlandeCuentas.Periodo = parametrosCon.Periodo;
                            if (PlandeCuentas.Leer(4))
                                TxbCuentaDescripcion.Text = PlandeCuentas.Descripcion;
                        }

                        CmbEstado.SelectedValue = AfiBien.Estado;
                        // The status label shows red "De Baja" for a written-off asset and green
                        // "Activo" otherwise. Nuevo and Limpiar hide it again.
                        if (AfiBien.DeBaja)
                        {
                            LblEstado.Text = "Estado: De Baja";
                            LblEstado.ForeColor = System.Drawing.Color.Red;
                            LblEstado.Visible = true;
                        }
                        else
                        {
                            LblEstado.Text = "Estado: Activo";
                            LblEstado.ForeColor = System.Drawing.Color.Green;
                            LblEstado.Visible = true;
                        }

                        // A RUT of 0 shows blank and skips the supplier lookup. A positive RUT
                        // fills the check digit and name, trimmed, as TxbRutcyv_Leave does.
                        TxbRutcyv.Text = Conversions.ToString(Interaction.IIf(AfiBien.RutCyV == 0, "", AfiBien.RutCyV));
                        if (AfiBien.RutCyV > 0)
                        {
                            var Clientes = new Clientes(MdlVariables.StrCon);
                            if (!string.IsNullOrEmpty(TxbRutcyv.Text))
                            {
                                Clientes.rutcte = TxbRutcyv.Text;
                                if (Clientes.Leer())
                                {
                                    TxbDvcyv.Text = Clientes.digcte.Trim();
                                    TxbRutcyvDesc.Text = Clientes.nomcte.Trim();
                                }
                            }
                        }

                        // The document type must be set before the header lookup below, because
                        // that lookup reads CmbTipoDocumentocyv.SelectedValue, not
                        // AfiBien.TipoDocCyV.
                        CmbTipoDocumentocyv.SelectedValue = AfiBien.TipoDocCyV;
                        TxbDocumentocyv.Text = Conversions.ToString(Interaction.IIf(AfiBien.NumDocCyV == 0, "", AfiBien.NumDocCyV));
                        // The header is read only for a positive document number, and that number
                        // is parsed back from the box just filled.
                        if (AfiBien.NumDocCyV > 0)
                        {
                            var CompromisoEncabezado = new ClscyvEncabezado(MdlVariables.StrCon);
                            CompromisoEncabezado.num_documento = Conversions.ToInteger(TxbDocumentocyv.Text);
                            CompromisoEncabezado.tipo_documento = Conversions.ToInteger(CmbTipoDocumentocyv.SelectedValue);
                            CompromisoEncabezado.tipo_ingreso = 1; // INGRESO (documento de compra)
                            if (CompromisoEncabezado.LeerDocumento())
                            {
                                DtpFechaDeccyv.Value = CompromisoEncabezado.Fecha_ing;
                                DtpFechaVencimientocyv.Value = CompromisoEncabezado.Fecha_vto;
                                TxbMontocyv.Text = CompromisoEncabezado.Monto_total.ToString("N2");
                            }
                        }

                        ChkManejaMantencion.Checked = AfiBien.ManejaMantencion;
                        ChkPermiteMovimientos.Checked = AfiBien.PermiteMovimiento;
                        // ChkDeBaja shows the same write-off flag that controls the buttons and
                        // the status label above.
                        ChkDeBaja.Checked = AfiBien.DeBaja;
                        TxbCodigoInterno.Focus();
                    }
                }
                else
                {
                    TxbID.Text = "*";
                    TxbID.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                // If anything fails during loading, such as a bad ID conversion or a failing
                // lookup, the fields filled up to that point stay as they are and one alert is
                // shown.
                MdlVariables.Alerta_Msgbox("Error al comprobar Bien: " + ex.Message, "Error al consultar Bien");
            }
        }
    }
}
