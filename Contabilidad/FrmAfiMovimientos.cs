/*
 * Runs a form that records, edits and deletes movements of an asset's quantity from an origin
 * location to a destination location, and updates the matching stock rows. The boxes for movement
 * id, asset, locations and responsible person each check their value when focus leaves them. Enter
 * is turned into Tab for them, and F4 or the box button opens a lookup dialog whose choice comes
 * back through MdlVariables.retornoInteger. Consulta caches the stored origin, destination and
 * quantity in fields, and Grabar and Eliminar work out stock changes against those fields. Callers
 * set movimientoBajar, idActivo or idMovimiento before showing the form to choose write-off mode,
 * preload an asset or open a stored movement.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// The form keeps every control behind an internal property. The setters of the interactive
    /// controls attach their event handlers, so the property assignments in InitializeComponent are
    /// what wire up the form's behaviour. Assigning a backing field directly would leave that
    /// control without handlers.
    /// </summary>
    [DesignerGenerated]
    public class FrmAfiMovimientos : DevComponents.DotNetBar.Office2007RibbonForm
    {
        /// <summary>
        /// Container created at the start of InitializeComponent. TabItem3 is registered with it,
        /// and Dispose disposes it when the form is disposed with disposing set to true.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// AccessedThroughProperty names the property that wraps each underscore field. Code should
        /// read and write the property, not the field, because for several controls the setter also
        /// moves event handlers.
        /// </summary>
        [AccessedThroughProperty("RibbonControl2")]
        private DevComponents.DotNetBar.RibbonControl _RibbonControl2;
        [AccessedThroughProperty("Office2007StartButton2")]
        private DevComponents.DotNetBar.Office2007StartButton _Office2007StartButton2;
        [AccessedThroughProperty("ItemContainer5")]
        private DevComponents.DotNetBar.ItemContainer _ItemContainer5;
        [AccessedThroughProperty("ItemContainer6")]
        private DevComponents.DotNetBar.ItemContainer _ItemContainer6;
        [AccessedThroughProperty("ItemContainer7")]
        private DevComponents.DotNetBar.ItemContainer _ItemContainer7;
        /// <summary>
        /// Backing field of the Nuevo button. Its property setter attaches BtnNuevo_Click, which
        /// calls Nuevo to prepare a new record.
        /// </summary>
        [AccessedThroughProperty("BtnNuevo")]
        private DevComponents.DotNetBar.ButtonItem _BtnNuevo;
        /// <summary>
        /// Backing field of the Guardar button. Its setter attaches BtnGuardar_Click, which runs
        /// Validar and then Grabar. Consulta, Grabar in write-off mode and entry movements disable
        /// this button.
        /// </summary>
        [AccessedThroughProperty("BtnGuardar")]
        private DevComponents.DotNetBar.ButtonItem _BtnGuardar;
        /// <summary>
        /// Backing field of the Eliminar button. Its setter attaches BtnEliminar_Click. Consulta
        /// disables the button for a movement whose origin is 0, and Nuevo and Limpiar enable it
        /// again.
        /// </summary>
        [AccessedThroughProperty("BtnEliminar")]
        private DevComponents.DotNetBar.ButtonItem _BtnEliminar;
        [AccessedThroughProperty("ItemContainer8")]
        private DevComponents.DotNetBar.ItemContainer _ItemContainer8;
        [AccessedThroughProperty("ButtonItem23")]
        private DevComponents.DotNetBar.ButtonItem _ButtonItem23;
        [AccessedThroughProperty("Bar2")]
        private DevComponents.DotNetBar.Bar _Bar2;
        [AccessedThroughProperty("lblInfo")]
        private DevComponents.DotNetBar.LabelItem _lblInfo;
        [AccessedThroughProperty("lblnombrefantasia")]
        private DevComponents.DotNetBar.LabelItem _lblnombrefantasia;
        [AccessedThroughProperty("GroupPanel6")]
        private DevComponents.DotNetBar.Controls.GroupPanel _GroupPanel6;
        [AccessedThroughProperty("LabelX14")]
        private DevComponents.DotNetBar.LabelX _LabelX14;
        [AccessedThroughProperty("TxtDireccion")]
        private TextBox _TxtDireccion;
        [AccessedThroughProperty("LabelX13")]
        private DevComponents.DotNetBar.LabelX _LabelX13;
        [AccessedThroughProperty("LabelX12")]
        private DevComponents.DotNetBar.LabelX _LabelX12;
        [AccessedThroughProperty("LabelX11")]
        private DevComponents.DotNetBar.LabelX _LabelX11;
        [AccessedThroughProperty("LabelX9")]
        private DevComponents.DotNetBar.LabelX _LabelX9;
        [AccessedThroughProperty("LabelX22")]
        private DevComponents.DotNetBar.LabelX _LabelX22;
        [AccessedThroughProperty("cmbRegion")]
        private ComboBox _cmbRegion;
        [AccessedThroughProperty("cmbComuna")]
        private ComboBox _cmbComuna;
        [AccessedThroughProperty("cmbTipoActivo")]
        private ComboBox _cmbTipoActivo;
        [AccessedThroughProperty("cmbCondicion")]
        private ComboBox _cmbCondicion;
        [AccessedThroughProperty("cmbIdTipoBien")]
        private ComboBox _cmbIdTipoBien;
        [AccessedThroughProperty("TabControlPanel1")]
        private DevComponents.DotNetBar.TabControlPanel _TabControlPanel1;
        [AccessedThroughProperty("TabItem3")]
        private DevComponents.DotNetBar.TabItem _TabItem3;
        /// <summary>
        /// Backing field of the Limpiar button. Its setter attaches BtnLimpiar_Click, which calls
        /// Limpiar and clears the form back to an editable, empty id.
        /// </summary>
        [AccessedThroughProperty("BtnLimpiar")]
        private DevComponents.DotNetBar.ButtonItem _BtnLimpiar;
        [AccessedThroughProperty("GroupPanel3")]
        private DevComponents.DotNetBar.Controls.GroupPanel _GroupPanel3;
        [AccessedThroughProperty("LabelX1")]
        private DevComponents.DotNetBar.LabelX _LabelX1;
        /// <summary>
        /// Movement id box. It holds "*" for a new record, an empty text while waiting for an id to
        /// be typed, or the numeric id of a loaded movement. Grabar and Eliminar both decide what
        /// to do from this text.
        /// </summary>
        [AccessedThroughProperty("TxbID")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbID;
        [AccessedThroughProperty("GroupPanel1")]
        private DevComponents.DotNetBar.Controls.GroupPanel _GroupPanel1;
        /// <summary>
        /// Destination location id. In write-off mode Load sets it to 999 and disables it, and
        /// Nuevo and Limpiar leave it untouched in that mode so the value survives clearing.
        /// </summary>
        [AccessedThroughProperty("TxbUbiDestino")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbUbiDestino;
        [AccessedThroughProperty("LabelX6")]
        private DevComponents.DotNetBar.LabelX _LabelX6;
        /// <summary>
        /// Origin location id. Its Leave handler fills the origin name and the origin stock shown
        /// in TxbOrigenStock. Consulta disables it for entry movements whose origin is 0.
        /// </summary>
        [AccessedThroughProperty("TxbUbiOrigen")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbUbiOrigen;
        /// <summary>
        /// Asset id box. It accepts either a numeric id or a 13-character code. The Leave handler
        /// replaces the code with the asset's id once it is found, and Grabar converts the box's
        /// text with ToInteger.
        /// </summary>
        [AccessedThroughProperty("TxbIDActivo")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbIDActivo;
        [AccessedThroughProperty("LabelX5")]
        private DevComponents.DotNetBar.LabelX _LabelX5;
        [AccessedThroughProperty("LabelX3")]
        private DevComponents.DotNetBar.LabelX _LabelX3;
        [AccessedThroughProperty("TxbUbiDestinoDesc")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbUbiDestinoDesc;
        [AccessedThroughProperty("TxbUbiOrigenDesc")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbUbiOrigenDesc;
        /// <summary>
        /// Responsible person id. Its Leave handler shows the name in TxbRespDesc. On save, the id
        /// goes into the movement and, for a new movement, into the asset's current data.
        /// </summary>
        [AccessedThroughProperty("TxbResponsable")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbResponsable;
        [AccessedThroughProperty("LabelX21")]
        private DevComponents.DotNetBar.LabelX _LabelX21;
        [AccessedThroughProperty("TxbRespDesc")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbRespDesc;
        [AccessedThroughProperty("BtnImprimirVale")]
        private DevComponents.DotNetBar.ButtonItem _BtnImprimirVale;
        [AccessedThroughProperty("LabelX4")]
        private DevComponents.DotNetBar.LabelX _LabelX4;
        /// <summary>
        /// Movement date. Its Value becomes FechaMovimiento on save, and Nuevo and Limpiar reset it
        /// to the current date and time.
        /// </summary>
        [AccessedThroughProperty("DtpFechaMov")]
        private DevComponents.Editors.DateTimeAdv.DateTimeInput _DtpFechaMov;
        /// <summary>
        /// Display-only origin stock, disabled at design time. The origin Leave handler and
        /// Consulta fill it, and Grabar both checks the quantity against it and computes the new
        /// origin stock from it.
        /// </summary>
        [AccessedThroughProperty("TxbOrigenStock")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbOrigenStock;
        [AccessedThroughProperty("LabelX2")]
        private DevComponents.DotNetBar.LabelX _LabelX2;
        [AccessedThroughProperty("LabelX8")]
        private DevComponents.DotNetBar.LabelX _LabelX8;
        /// <summary>
        /// Quantity to move. It accepts only digits, so a negative value cannot be typed. It has no
        /// Leave check, and Validar only requires that it is not empty.
        /// </summary>
        [AccessedThroughProperty("TxbCantidad")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbCantidad;
        [AccessedThroughProperty("LabelX7")]
        private DevComponents.DotNetBar.LabelX _LabelX7;
        /// <summary>
        /// Display-only destination stock, disabled at design time. For a new movement, Grabar adds
        /// the quantity to this displayed number rather than to a freshly read value.
        /// </summary>
        [AccessedThroughProperty("TxbDestinoStock")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbDestinoStock;
        /// <summary>
        /// Asset name, display only. TxbIDActivo_Leave and Consulta fill it after a successful
        /// lookup.
        /// </summary>
        [AccessedThroughProperty("TxbActivoDesc")]
        private DevComponents.DotNetBar.Controls.TextBoxX _TxbActivoDesc;
        /// <summary>
        /// Free text saved as the movement's Notas. Only its Text is read and written.
        /// </summary>
        [AccessedThroughProperty("TxbNotas")]
        private RichTextBox _TxbNotas;
        [AccessedThroughProperty("LabelX10")]
        private DevComponents.DotNetBar.LabelX _LabelX10;
        [AccessedThroughProperty("LblMotivo")]
        private DevComponents.DotNetBar.LabelX _LblMotivo;
        /// <summary>
        /// Reason selector, shown only in write-off mode. It uses a drop-down list style, so the
        /// user can only pick one of its three items. Grabar stores its SelectedIndex only when the
        /// combo is visible.
        /// </summary>
        [AccessedThroughProperty("CmbMotivo")]
        private DevComponents.DotNetBar.Controls.ComboBoxEx _CmbMotivo;
        /// <summary>
        /// The items Venta, Daño and Perdida are added to CmbMotivo in that order, and that order
        /// fixes the index that Grabar stores as Motivo.
        /// </summary>
        [AccessedThroughProperty("Venta")]
        private DevComponents.Editors.ComboItem _Venta;
        [AccessedThroughProperty("Daño")]
        private DevComponents.Editors.ComboItem _Daño;
        [AccessedThroughProperty("Perdida")]
        private DevComponents.Editors.ComboItem _Perdida;

        /// <summary>
        /// This is the standard designer dispose. The components container exists only after
        /// InitializeComponent has run, which is why it is checked for null. Child controls are
        /// disposed by the base form.
        /// </summary>
        [DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            // base.Dispose runs in finally, so it is called even if disposing the components
            // throws.
            try
            {
                // disposing is false when the call comes from a finalizer, and in that case
                // managed objects such as the container must not be touched.
                if (disposing && (components != null))
                {
                    ((IDisposable)components).Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Builds the control tree. It creates a ribbon whose File menu holds Nuevo, Limpiar,
        /// Guardar, Eliminar and a hidden Imprimir Etiqueta item. Below that come a top panel with
        /// the movement id, asset id and asset name, and a filling panel with date, locations,
        /// stocks, quantity, responsible person, notes and the hidden reason combo. A status bar
        /// sits at the bottom. Layout is suspended while properties are set and resumed at the end.
        /// Minimum and maximum size are both 594 by 398, so the form cannot be resized.
        /// </summary>
        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            this.RibbonControl2 = new DevComponents.DotNetBar.RibbonControl();
            this.Office2007StartButton2 = new DevComponents.DotNetBar.Office2007StartButton();
            this.ItemContainer5 = new DevComponents.DotNetBar.ItemContainer();
            this.ItemContainer6 = new DevComponents.DotNetBar.ItemContainer();
            this.ItemContainer7 = new DevComponents.DotNetBar.ItemContainer();
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonItem();
            this.BtnLimpiar = new DevComponents.DotNetBar.ButtonItem();
            this.BtnGuardar = new DevComponents.DotNetBar.ButtonItem();
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonItem();
            this.BtnImprimirVale = new DevComponents.DotNetBar.ButtonItem();
            this.ItemContainer8 = new DevComponents.DotNetBar.ItemContainer();
            this.ButtonItem23 = new DevComponents.DotNetBar.ButtonItem();
            this.Bar2 = new DevComponents.DotNetBar.Bar();
            this.lblInfo = new DevComponents.DotNetBar.LabelItem();
            this.lblnombrefantasia = new DevComponents.DotNetBar.LabelItem();
            this.GroupPanel6 = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.LabelX14 = new DevComponents.DotNetBar.LabelX();
            this.TxtDireccion = new System.Windows.Forms.TextBox();
            this.LabelX13 = new DevComponents.DotNetBar.LabelX();
            this.LabelX12 = new DevComponents.DotNetBar.LabelX();
            this.LabelX11 = new DevComponents.DotNetBar.LabelX();
            this.LabelX9 = new DevComponents.DotNetBar.LabelX();
            this.LabelX22 = new DevComponents.DotNetBar.LabelX();
            this.cmbRegion = new System.Windows.Forms.ComboBox();
            this.cmbComuna = new System.Windows.Forms.ComboBox();
            this.cmbTipoActivo = new System.Windows.Forms.ComboBox();
            this.cmbCondicion = new System.Windows.Forms.ComboBox();
            this.cmbIdTipoBien = new System.Windows.Forms.ComboBox();
            this.TabControlPanel1 = new DevComponents.DotNetBar.TabControlPanel();
            this.TabItem3 = new DevComponents.DotNetBar.TabItem(this.components);
            this.GroupPanel3 = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.TxbActivoDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.TxbID = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.TxbIDActivo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.GroupPanel1 = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.CmbMotivo = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.Venta = new DevComponents.Editors.ComboItem();
            this.Daño = new DevComponents.Editors.ComboItem();
            this.LblMotivo = new DevComponents.DotNetBar.LabelX();
            this.TxbNotas = new System.Windows.Forms.RichTextBox();
            this.LabelX10 = new DevComponents.DotNetBar.LabelX();
            this.LabelX8 = new DevComponents.DotNetBar.LabelX();
            this.TxbCantidad = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX7 = new DevComponents.DotNetBar.LabelX();
            this.TxbDestinoStock = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbOrigenStock = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.DtpFechaMov = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.TxbRespDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbResponsable = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX21 = new DevComponents.DotNetBar.LabelX();
            this.TxbUbiDestinoDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbUbiOrigenDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbUbiDestino = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX6 = new DevComponents.DotNetBar.LabelX();
            this.TxbUbiOrigen = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.Perdida = new DevComponents.Editors.ComboItem();
            ((System.ComponentModel.ISupportInitialize)(this.Bar2)).BeginInit();
            this.TabControlPanel1.SuspendLayout();
            this.GroupPanel3.SuspendLayout();
            this.GroupPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DtpFechaMov)).BeginInit();
            this.SuspendLayout();
            // RibbonControl2
            this.RibbonControl2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.RibbonControl2.CaptionVisible = true;
            this.RibbonControl2.Dock = System.Windows.Forms.DockStyle.Top;
            this.RibbonControl2.KeyTipsFont = new System.Drawing.Font("Tahoma", 7F);
            this.RibbonControl2.Location = new System.Drawing.Point(5, 1);
            this.RibbonControl2.Name = "RibbonControl2";
            this.RibbonControl2.Padding = new System.Windows.Forms.Padding(0, 0, 0, 2);
            this.RibbonControl2.QuickToolbarItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.Office2007StartButton2});
            this.RibbonControl2.Size = new System.Drawing.Size(584, 48);
            this.RibbonControl2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.RibbonControl2.SystemText.MaximizeRibbonText = "&Maximize the Ribbon";
            this.RibbonControl2.SystemText.MinimizeRibbonText = "Mi&nimize the Ribbon";
            this.RibbonControl2.SystemText.QatAddItemText = "&Add to Quick Access Toolbar";
            this.RibbonControl2.SystemText.QatCustomizeMenuLabel = "<b>Customize Quick Access Toolbar</b>";
            this.RibbonControl2.SystemText.QatCustomizeText = "&Customize Quick Access Toolbar...";
            this.RibbonControl2.SystemText.QatDialogAddButton = "&Add >>";
            this.RibbonControl2.SystemText.QatDialogCancelButton = "Cancel";
            this.RibbonControl2.SystemText.QatDialogCaption = "Customize Quick Access Toolbar";
            this.RibbonControl2.SystemText.QatDialogCategoriesLabel = "&Choose commands from:";
            this.RibbonControl2.SystemText.QatDialogOkButton = "OK";
            this.RibbonControl2.SystemText.QatDialogPlacementCheckbox = "&Place Quick Access Toolbar below the Ribbon";
            this.RibbonControl2.SystemText.QatDialogRemoveButton = "&Remove";
            this.RibbonControl2.SystemText.QatPlaceAboveRibbonText = "&Place Quick Access Toolbar above the Ribbon";
            this.RibbonControl2.SystemText.QatPlaceBelowRibbonText = "&Place Quick Access Toolbar below the Ribbon";
            this.RibbonControl2.SystemText.QatRemoveItemText = "&Remove from Quick Access Toolbar";
            this.RibbonControl2.TabGroupHeight = 14;
            this.RibbonControl2.TabIndex = 6;
            this.RibbonControl2.Text = "RibbonControl2";
            // Office2007StartButton2
            this.Office2007StartButton2.AutoExpandOnClick = true;
            this.Office2007StartButton2.CanCustomize = false;
            this.Office2007StartButton2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image;
            this.Office2007StartButton2.Image = global::Contabilidad.My.Resources.Resources.casas;
            this.Office2007StartButton2.ImageFixedSize = new System.Drawing.Size(32, 32);
            this.Office2007StartButton2.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet;
            this.Office2007StartButton2.ImagePaddingHorizontal = 2;
            this.Office2007StartButton2.ImagePaddingVertical = 2;
            this.Office2007StartButton2.Name = "Office2007StartButton2";
            this.Office2007StartButton2.ShowSubItems = false;
            this.Office2007StartButton2.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.ItemContainer5});
            this.Office2007StartButton2.Text = "&File";
            // ItemContainer5
            this.ItemContainer5.BackgroundStyle.Class = "RibbonFileMenuContainer";
            this.ItemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ItemContainer5.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.ItemContainer5.Name = "ItemContainer5";
            this.ItemContainer5.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.ItemContainer6,
            this.ItemContainer8});
            this.ItemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // ItemContainer6
            this.ItemContainer6.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer";
            this.ItemContainer6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ItemContainer6.ItemSpacing = 0;
            this.ItemContainer6.Name = "ItemContainer6";
            this.ItemContainer6.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.ItemContainer7});
            this.ItemContainer6.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // ItemContainer7
            this.ItemContainer7.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer";
            this.ItemContainer7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ItemContainer7.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.ItemContainer7.MinimumSize = new System.Drawing.Size(120, 0);
            this.ItemContainer7.Name = "ItemContainer7";
            this.ItemContainer7.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.BtnNuevo,
            this.BtnLimpiar,
            this.BtnGuardar,
            this.BtnEliminar,
            this.BtnImprimirVale});
            this.ItemContainer7.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // BtnNuevo
            this.BtnNuevo.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.BtnNuevo.Image = global::Contabilidad.My.Resources.Resources.doc_nuevo;
            this.BtnNuevo.ImageFixedSize = new System.Drawing.Size(32, 32);
            this.BtnNuevo.Name = "BtnNuevo";
            this.BtnNuevo.SubItemsExpandWidth = 24;
            this.BtnNuevo.Text = "&Nuevo";
            // BtnLimpiar
            this.BtnLimpiar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.BtnLimpiar.Image = global::Contabilidad.My.Resources.Resources.limp;
            this.BtnLimpiar.ImageFixedSize = new System.Drawing.Size(32, 32);
            this.BtnLimpiar.Name = "BtnLimpiar";
            this.BtnLimpiar.SubItemsExpandWidth = 24;
            this.BtnLimpiar.Text = "&Limpiar";
            // BtnGuardar
            this.BtnGuardar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.BtnGuardar.Image = global::Contabilidad.My.Resources.Resources.guardar;
            this.BtnGuardar.ImageFixedSize = new System.Drawing.Size(28, 28);
            this.BtnGuardar.Name = "BtnGuardar";
            this.BtnGuardar.SubItemsExpandWidth = 24;
            this.BtnGuardar.Text = "&Guardar";
            // BtnEliminar
            this.BtnEliminar.BeginGroup = true;
            this.BtnEliminar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.BtnEliminar.Image = global::Contabilidad.My.Resources.Resources.eliminar1;
            this.BtnEliminar.ImageFixedSize = new System.Drawing.Size(32, 32);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.SubItemsExpandWidth = 24;
            this.BtnEliminar.Text = "&Eliminar";
            // BtnImprimirVale
            this.BtnImprimirVale.BeginGroup = true;
            this.BtnImprimirVale.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.BtnImprimirVale.Image = global::Contabilidad.My.Resources.Resources.impresora_portatil;
            this.BtnImprimirVale.ImageFixedSize = new System.Drawing.Size(32, 32);
            this.BtnImprimirVale.Name = "BtnImprimirVale";
            this.BtnImprimirVale.SubItemsExpandWidth = 24;
            this.BtnImprimirVale.Text = "&Imprimir Etiqueta";
            this.BtnImprimirVale.Visible = false;
            // ItemContainer8
            this.ItemContainer8.BackgroundStyle.Class = "RibbonFileMenuBottomContainer";
            this.ItemContainer8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ItemContainer8.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right;
            this.ItemContainer8.Name = "ItemContainer8";
            this.ItemContainer8.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.ButtonItem23});
            this.ItemContainer8.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // ButtonItem23
            this.ButtonItem23.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.ButtonItem23.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.ButtonItem23.Name = "ButtonItem23";
            this.ButtonItem23.SubItemsExpandWidth = 24;
            this.ButtonItem23.Text = "&Salir";
            // Bar2
            this.Bar2.AntiAlias = true;
            this.Bar2.CanAutoHide = false;
            this.Bar2.CanCustomize = false;
            this.Bar2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.Bar2.FadeEffect = true;
            this.Bar2.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.Bar2.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.lblInfo,
            this.lblnombrefantasia});
            this.Bar2.Location = new System.Drawing.Point(5, 378);
            this.Bar2.Name = "Bar2";
            this.Bar2.PaddingBottom = 0;
            this.Bar2.PaddingLeft = 0;
            this.Bar2.PaddingRight = 0;
            this.Bar2.PaddingTop = 0;
            this.Bar2.Size = new System.Drawing.Size(584, 17);
            this.Bar2.Stretch = true;
            this.Bar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.Bar2.TabIndex = 109;
            this.Bar2.TabStop = false;
            this.Bar2.Text = "Bar2";
            // lblInfo
            this.lblInfo.Name = "lblInfo";
            // lblnombrefantasia
            this.lblnombrefantasia.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far;
            this.lblnombrefantasia.Name = "lblnombrefantasia";
            this.lblnombrefantasia.Text = "LabelItem2";
            // GroupPanel6
            this.GroupPanel6.CanvasColor = System.Drawing.SystemColors.Control;
            this.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.GroupPanel6.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GroupPanel6.IsShadowEnabled = true;
            this.GroupPanel6.Location = new System.Drawing.Point(1, 1);
            this.GroupPanel6.Name = "GroupPanel6";
            this.GroupPanel6.Size = new System.Drawing.Size(576, 213);
            this.GroupPanel6.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.GroupPanel6.Style.BackColorGradientAngle = 90;
            this.GroupPanel6.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.GroupPanel6.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel6.Style.BorderBottomWidth = 1;
            this.GroupPanel6.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.GroupPanel6.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel6.Style.BorderLeftWidth = 1;
            this.GroupPanel6.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel6.Style.BorderRightWidth = 1;
            this.GroupPanel6.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel6.Style.BorderTopWidth = 1;
            this.GroupPanel6.Style.CornerDiameter = 4;
            this.GroupPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.GroupPanel6.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.GroupPanel6.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.GroupPanel6.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.GroupPanel6.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel6.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel6.TabIndex = 4;
            // LabelX14
            this.LabelX14.AutoSize = true;
            this.LabelX14.BackColor = System.Drawing.Color.Transparent;
            this.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX14.Location = new System.Drawing.Point(16, 51);
            this.LabelX14.Name = "LabelX14";
            this.LabelX14.Size = new System.Drawing.Size(0, 0);
            this.LabelX14.TabIndex = 80;
            // TxtDireccion
            this.TxtDireccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtDireccion.Location = new System.Drawing.Point(109, 51);
            this.TxtDireccion.MaxLength = 50;
            this.TxtDireccion.Name = "TxtDireccion";
            this.TxtDireccion.Size = new System.Drawing.Size(337, 20);
            this.TxtDireccion.TabIndex = 3;
            // LabelX13
            this.LabelX13.AutoSize = true;
            this.LabelX13.BackColor = System.Drawing.Color.Transparent;
            this.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX13.Location = new System.Drawing.Point(16, 121);
            this.LabelX13.Name = "LabelX13";
            this.LabelX13.Size = new System.Drawing.Size(0, 0);
            this.LabelX13.TabIndex = 84;
            // LabelX12
            this.LabelX12.AutoSize = true;
            this.LabelX12.BackColor = System.Drawing.Color.Transparent;
            this.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX12.Location = new System.Drawing.Point(252, 88);
            this.LabelX12.Name = "LabelX12";
            this.LabelX12.Size = new System.Drawing.Size(0, 0);
            this.LabelX12.TabIndex = 83;
            // LabelX11
            this.LabelX11.AutoSize = true;
            this.LabelX11.BackColor = System.Drawing.Color.Transparent;
            this.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX11.Location = new System.Drawing.Point(16, 19);
            this.LabelX11.Name = "LabelX11";
            this.LabelX11.Size = new System.Drawing.Size(0, 0);
            this.LabelX11.TabIndex = 79;
            // LabelX9
            this.LabelX9.AutoSize = true;
            this.LabelX9.BackColor = System.Drawing.Color.Transparent;
            this.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX9.Location = new System.Drawing.Point(251, 19);
            this.LabelX9.Name = "LabelX9";
            this.LabelX9.Size = new System.Drawing.Size(0, 0);
            this.LabelX9.TabIndex = 79;
            // LabelX22
            this.LabelX22.AutoSize = true;
            this.LabelX22.BackColor = System.Drawing.Color.Transparent;
            this.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX22.Location = new System.Drawing.Point(16, 88);
            this.LabelX22.Name = "LabelX22";
            this.LabelX22.Size = new System.Drawing.Size(0, 0);
            this.LabelX22.TabIndex = 106;
            // cmbRegion
            this.cmbRegion.FormattingEnabled = true;
            this.cmbRegion.Location = new System.Drawing.Point(109, 86);
            this.cmbRegion.Name = "cmbRegion";
            this.cmbRegion.Size = new System.Drawing.Size(114, 21);
            this.cmbRegion.TabIndex = 142;
            // cmbComuna
            this.cmbComuna.FormattingEnabled = true;
            this.cmbComuna.Location = new System.Drawing.Point(325, 86);
            this.cmbComuna.Name = "cmbComuna";
            this.cmbComuna.Size = new System.Drawing.Size(121, 21);
            this.cmbComuna.TabIndex = 143;
            // cmbTipoActivo
            this.cmbTipoActivo.FormattingEnabled = true;
            this.cmbTipoActivo.Items.AddRange(new object[] {
            "Activo Fijo",
            "Activo Inmobilizado"});
            this.cmbTipoActivo.Location = new System.Drawing.Point(325, 14);
            this.cmbTipoActivo.Name = "cmbTipoActivo";
            this.cmbTipoActivo.Size = new System.Drawing.Size(121, 21);
            this.cmbTipoActivo.TabIndex = 145;
            // cmbCondicion
            this.cmbCondicion.FormattingEnabled = true;
            this.cmbCondicion.Items.AddRange(new object[] {
            "Nuevo",
            "Usado"});
            this.cmbCondicion.Location = new System.Drawing.Point(109, 119);
            this.cmbCondicion.Name = "cmbCondicion";
            this.cmbCondicion.Size = new System.Drawing.Size(113, 21);
            this.cmbCondicion.TabIndex = 146;
            // cmbIdTipoBien
            this.cmbIdTipoBien.FormattingEnabled = true;
            this.cmbIdTipoBien.Items.AddRange(new object[] {
            "Activo Fijo",
            "Activo Inmobilizado"});
            this.cmbIdTipoBien.Location = new System.Drawing.Point(110, 14);
            this.cmbIdTipoBien.Name = "cmbIdTipoBien";
            this.cmbIdTipoBien.Size = new System.Drawing.Size(113, 21);
            this.cmbIdTipoBien.TabIndex = 148;
            // TabControlPanel1
            this.TabControlPanel1.Controls.Add(this.GroupPanel6);
            this.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TabControlPanel1.Location = new System.Drawing.Point(0, 23);
            this.TabControlPanel1.Name = "TabControlPanel1";
            this.TabControlPanel1.Padding = new System.Windows.Forms.Padding(1);
            this.TabControlPanel1.Size = new System.Drawing.Size(578, 215);
            this.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(((int)(((byte)(194)))), ((int)(((byte)(217)))), ((int)(((byte)(247)))));
            this.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(((int)(((byte)(194)))), ((int)(((byte)(217)))), ((int)(((byte)(247)))));
            this.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(((int)(((byte)(172)))), ((int)(((byte)(168)))), ((int)(((byte)(153)))));
            this.TabControlPanel1.Style.BorderSide = ((DevComponents.DotNetBar.eBorderSide)(((DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right) 
            | DevComponents.DotNetBar.eBorderSide.Bottom)));
            this.TabControlPanel1.Style.GradientAngle = 90;
            this.TabControlPanel1.TabIndex = 2;
            this.TabControlPanel1.TabItem = this.TabItem3;
            this.TabControlPanel1.UseCustomStyle = true;
            // TabItem3
            this.TabItem3.AttachedControl = this.TabControlPanel1;
            this.TabItem3.Name = "TabItem3";
            this.TabItem3.Text = "Compra";
            // GroupPanel3
            this.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control;
            this.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.GroupPanel3.Controls.Add(this.TxbActivoDesc);
            this.GroupPanel3.Controls.Add(this.LabelX1);
            this.GroupPanel3.Controls.Add(this.TxbID);
            this.GroupPanel3.Controls.Add(this.LabelX5);
            this.GroupPanel3.Controls.Add(this.TxbIDActivo);
            this.GroupPanel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.GroupPanel3.Location = new System.Drawing.Point(5, 49);
            this.GroupPanel3.Name = "GroupPanel3";
            this.GroupPanel3.Size = new System.Drawing.Size(584, 37);
            this.GroupPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.GroupPanel3.Style.BackColorGradientAngle = 90;
            this.GroupPanel3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel3.Style.BorderBottomWidth = 1;
            this.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel3.Style.BorderLeftWidth = 1;
            this.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel3.Style.BorderRightWidth = 1;
            this.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel3.Style.BorderTopWidth = 1;
            this.GroupPanel3.Style.CornerDiameter = 4;
            this.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel3.TabIndex = 201;
            // TxbActivoDesc
            this.TxbActivoDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbActivoDesc.Border.PaddingBottom = 2;
            this.TxbActivoDesc.Border.PaddingLeft = 4;
            this.TxbActivoDesc.Border.PaddingRight = 4;
            this.TxbActivoDesc.Border.PaddingTop = 2;
            this.TxbActivoDesc.Enabled = false;
            this.TxbActivoDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbActivoDesc.Location = new System.Drawing.Point(302, 9);
            this.TxbActivoDesc.Margin = new System.Windows.Forms.Padding(5);
            this.TxbActivoDesc.Name = "TxbActivoDesc";
            this.TxbActivoDesc.Size = new System.Drawing.Size(270, 18);
            this.TxbActivoDesc.TabIndex = 3;
            // LabelX1
            this.LabelX1.AutoSize = true;
            this.LabelX1.BackColor = System.Drawing.Color.Transparent;
            this.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX1.Location = new System.Drawing.Point(6, 9);
            this.LabelX1.Name = "LabelX1";
            this.LabelX1.Size = new System.Drawing.Size(14, 16);
            this.LabelX1.TabIndex = 101;
            this.LabelX1.Text = "ID";
            // TxbID
            this.TxbID.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbID.Border.PaddingBottom = 2;
            this.TxbID.Border.PaddingLeft = 4;
            this.TxbID.Border.PaddingRight = 4;
            this.TxbID.Border.PaddingTop = 2;
            this.TxbID.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbID.ButtonCustom.Visible = true;
            this.TxbID.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbID.Location = new System.Drawing.Point(26, 9);
            this.TxbID.Name = "TxbID";
            this.TxbID.Size = new System.Drawing.Size(97, 18);
            this.TxbID.TabIndex = 1;
            this.TxbID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX5
            this.LabelX5.AutoSize = true;
            this.LabelX5.BackColor = System.Drawing.Color.Transparent;
            this.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX5.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX5.Location = new System.Drawing.Point(129, 9);
            this.LabelX5.Name = "LabelX5";
            this.LabelX5.Size = new System.Drawing.Size(50, 16);
            this.LabelX5.TabIndex = 106;
            this.LabelX5.Text = "ID Activo";
            // TxbIDActivo
            this.TxbIDActivo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbIDActivo.Border.PaddingBottom = 2;
            this.TxbIDActivo.Border.PaddingLeft = 4;
            this.TxbIDActivo.Border.PaddingRight = 4;
            this.TxbIDActivo.Border.PaddingTop = 2;
            this.TxbIDActivo.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbIDActivo.ButtonCustom.Visible = true;
            this.TxbIDActivo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbIDActivo.Location = new System.Drawing.Point(185, 9);
            this.TxbIDActivo.Name = "TxbIDActivo";
            this.TxbIDActivo.Size = new System.Drawing.Size(109, 18);
            this.TxbIDActivo.TabIndex = 2;
            this.TxbIDActivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // GroupPanel1
            this.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control;
            this.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.GroupPanel1.Controls.Add(this.CmbMotivo);
            this.GroupPanel1.Controls.Add(this.LblMotivo);
            this.GroupPanel1.Controls.Add(this.TxbNotas);
            this.GroupPanel1.Controls.Add(this.LabelX10);
            this.GroupPanel1.Controls.Add(this.LabelX8);
            this.GroupPanel1.Controls.Add(this.TxbCantidad);
            this.GroupPanel1.Controls.Add(this.LabelX7);
            this.GroupPanel1.Controls.Add(this.TxbDestinoStock);
            this.GroupPanel1.Controls.Add(this.TxbOrigenStock);
            this.GroupPanel1.Controls.Add(this.LabelX2);
            this.GroupPanel1.Controls.Add(this.LabelX4);
            this.GroupPanel1.Controls.Add(this.DtpFechaMov);
            this.GroupPanel1.Controls.Add(this.TxbRespDesc);
            this.GroupPanel1.Controls.Add(this.TxbResponsable);
            this.GroupPanel1.Controls.Add(this.LabelX21);
            this.GroupPanel1.Controls.Add(this.TxbUbiDestinoDesc);
            this.GroupPanel1.Controls.Add(this.TxbUbiOrigenDesc);
            this.GroupPanel1.Controls.Add(this.TxbUbiDestino);
            this.GroupPanel1.Controls.Add(this.LabelX6);
            this.GroupPanel1.Controls.Add(this.TxbUbiOrigen);
            this.GroupPanel1.Controls.Add(this.LabelX3);
            this.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GroupPanel1.Location = new System.Drawing.Point(5, 86);
            this.GroupPanel1.Name = "GroupPanel1";
            this.GroupPanel1.Size = new System.Drawing.Size(584, 292);
            this.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.GroupPanel1.Style.BackColorGradientAngle = 90;
            this.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel1.Style.BorderBottomWidth = 1;
            this.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel1.Style.BorderLeftWidth = 1;
            this.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel1.Style.BorderRightWidth = 1;
            this.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel1.Style.BorderTopWidth = 1;
            this.GroupPanel1.Style.CornerDiameter = 4;
            this.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel1.TabIndex = 202;
            // CmbMotivo
            this.CmbMotivo.DisplayMember = "Text";
            this.CmbMotivo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.CmbMotivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.CmbMotivo.FormattingEnabled = true;
            this.CmbMotivo.ItemHeight = 14;
            this.CmbMotivo.Items.AddRange(new object[] {
            this.Venta,
            this.Daño,
            this.Perdida});
            this.CmbMotivo.Location = new System.Drawing.Point(362, 9);
            this.CmbMotivo.Name = "CmbMotivo";
            this.CmbMotivo.Size = new System.Drawing.Size(213, 20);
            this.CmbMotivo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.CmbMotivo.TabIndex = 183;
            this.CmbMotivo.Visible = false;
            // Venta
            this.Venta.Text = "Venta";
            // Daño
            this.Daño.Text = "Daño";
            // LblMotivo
            this.LblMotivo.AutoSize = true;
            this.LblMotivo.BackColor = System.Drawing.Color.Transparent;
            this.LblMotivo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LblMotivo.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblMotivo.Location = new System.Drawing.Point(302, 9);
            this.LblMotivo.Name = "LblMotivo";
            this.LblMotivo.Size = new System.Drawing.Size(38, 16);
            this.LblMotivo.TabIndex = 182;
            this.LblMotivo.Text = "Motivo";
            this.LblMotivo.Visible = false;
            // TxbNotas
            this.TxbNotas.Location = new System.Drawing.Point(149, 228);
            this.TxbNotas.Name = "TxbNotas";
            this.TxbNotas.Size = new System.Drawing.Size(423, 55);
            this.TxbNotas.TabIndex = 181;
            this.TxbNotas.Text = "";
            // LabelX10
            this.LabelX10.AutoSize = true;
            this.LabelX10.BackColor = System.Drawing.Color.Transparent;
            this.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX10.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX10.Location = new System.Drawing.Point(6, 229);
            this.LabelX10.Name = "LabelX10";
            this.LabelX10.Size = new System.Drawing.Size(34, 16);
            this.LabelX10.TabIndex = 180;
            this.LabelX10.Text = "Notas";
            // LabelX8
            this.LabelX8.AutoSize = true;
            this.LabelX8.BackColor = System.Drawing.Color.Transparent;
            this.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX8.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX8.Location = new System.Drawing.Point(6, 164);
            this.LabelX8.Name = "LabelX8";
            this.LabelX8.Size = new System.Drawing.Size(115, 16);
            this.LabelX8.TabIndex = 179;
            this.LabelX8.Text = "Cantidad Movimiento";
            // TxbCantidad
            this.TxbCantidad.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbCantidad.Border.PaddingBottom = 2;
            this.TxbCantidad.Border.PaddingLeft = 4;
            this.TxbCantidad.Border.PaddingRight = 4;
            this.TxbCantidad.Border.PaddingTop = 2;
            this.TxbCantidad.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbCantidad.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbCantidad.Location = new System.Drawing.Point(149, 164);
            this.TxbCantidad.Name = "TxbCantidad";
            this.TxbCantidad.Size = new System.Drawing.Size(115, 18);
            this.TxbCantidad.TabIndex = 11;
            this.TxbCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX7
            this.LabelX7.AutoSize = true;
            this.LabelX7.BackColor = System.Drawing.Color.Transparent;
            this.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX7.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX7.Location = new System.Drawing.Point(6, 133);
            this.LabelX7.Name = "LabelX7";
            this.LabelX7.Size = new System.Drawing.Size(76, 16);
            this.LabelX7.TabIndex = 177;
            this.LabelX7.Text = "Stock Destino";
            // TxbDestinoStock
            this.TxbDestinoStock.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbDestinoStock.Border.PaddingBottom = 2;
            this.TxbDestinoStock.Border.PaddingLeft = 4;
            this.TxbDestinoStock.Border.PaddingRight = 4;
            this.TxbDestinoStock.Border.PaddingTop = 2;
            this.TxbDestinoStock.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbDestinoStock.Enabled = false;
            this.TxbDestinoStock.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbDestinoStock.Location = new System.Drawing.Point(149, 133);
            this.TxbDestinoStock.Name = "TxbDestinoStock";
            this.TxbDestinoStock.Size = new System.Drawing.Size(115, 18);
            this.TxbDestinoStock.TabIndex = 10;
            this.TxbDestinoStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // TxbOrigenStock
            this.TxbOrigenStock.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbOrigenStock.Border.PaddingBottom = 2;
            this.TxbOrigenStock.Border.PaddingLeft = 4;
            this.TxbOrigenStock.Border.PaddingRight = 4;
            this.TxbOrigenStock.Border.PaddingTop = 2;
            this.TxbOrigenStock.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbOrigenStock.Enabled = false;
            this.TxbOrigenStock.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbOrigenStock.Location = new System.Drawing.Point(149, 71);
            this.TxbOrigenStock.Name = "TxbOrigenStock";
            this.TxbOrigenStock.Size = new System.Drawing.Size(115, 18);
            this.TxbOrigenStock.TabIndex = 7;
            this.TxbOrigenStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX2
            this.LabelX2.AutoSize = true;
            this.LabelX2.BackColor = System.Drawing.Color.Transparent;
            this.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX2.Location = new System.Drawing.Point(6, 71);
            this.LabelX2.Name = "LabelX2";
            this.LabelX2.Size = new System.Drawing.Size(72, 16);
            this.LabelX2.TabIndex = 174;
            this.LabelX2.Text = "Stock Origen";
            // LabelX4
            this.LabelX4.AutoSize = true;
            this.LabelX4.BackColor = System.Drawing.Color.Transparent;
            this.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX4.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX4.Location = new System.Drawing.Point(6, 13);
            this.LabelX4.Name = "LabelX4";
            this.LabelX4.Size = new System.Drawing.Size(101, 16);
            this.LabelX4.TabIndex = 173;
            this.LabelX4.Text = "Fecha Movimiento";
            // DtpFechaMov
            this.DtpFechaMov.BackgroundStyle.Class = "DateTimeInputBackground";
            this.DtpFechaMov.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaMov.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown;
            this.DtpFechaMov.ButtonDropDown.Visible = true;
            this.DtpFechaMov.IsPopupCalendarOpen = false;
            this.DtpFechaMov.Location = new System.Drawing.Point(149, 9);
            this.DtpFechaMov.MonthCalendar.AnnuallyMarkedDates = new System.DateTime[0];
            this.DtpFechaMov.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaMov.MonthCalendar.CalendarDimensions = new System.Drawing.Size(1, 1);
            this.DtpFechaMov.MonthCalendar.ClearButtonVisible = true;
            this.DtpFechaMov.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2;
            this.DtpFechaMov.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90;
            this.DtpFechaMov.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground;
            this.DtpFechaMov.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.DtpFechaMov.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder;
            this.DtpFechaMov.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1;
            this.DtpFechaMov.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaMov.MonthCalendar.DisplayMonth = new System.DateTime(2024, 9, 1, 0, 0, 0, 0);
            this.DtpFechaMov.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday;
            this.DtpFechaMov.MonthCalendar.MarkedDates = new System.DateTime[0];
            this.DtpFechaMov.MonthCalendar.MonthlyMarkedDates = new System.DateTime[0];
            this.DtpFechaMov.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.DtpFechaMov.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90;
            this.DtpFechaMov.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.DtpFechaMov.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaMov.MonthCalendar.TodayButtonVisible = true;
            this.DtpFechaMov.MonthCalendar.WeeklyMarkedDays = new System.DayOfWeek[0];
            this.DtpFechaMov.Name = "DtpFechaMov";
            this.DtpFechaMov.Size = new System.Drawing.Size(133, 20);
            this.DtpFechaMov.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.DtpFechaMov.TabIndex = 4;
            // TxbRespDesc
            this.TxbRespDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbRespDesc.Border.PaddingBottom = 2;
            this.TxbRespDesc.Border.PaddingLeft = 4;
            this.TxbRespDesc.Border.PaddingRight = 4;
            this.TxbRespDesc.Border.PaddingTop = 2;
            this.TxbRespDesc.Enabled = false;
            this.TxbRespDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbRespDesc.Location = new System.Drawing.Point(272, 193);
            this.TxbRespDesc.Name = "TxbRespDesc";
            this.TxbRespDesc.Size = new System.Drawing.Size(300, 18);
            this.TxbRespDesc.TabIndex = 13;
            // TxbResponsable
            this.TxbResponsable.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbResponsable.Border.PaddingBottom = 2;
            this.TxbResponsable.Border.PaddingLeft = 4;
            this.TxbResponsable.Border.PaddingRight = 4;
            this.TxbResponsable.Border.PaddingTop = 2;
            this.TxbResponsable.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbResponsable.ButtonCustom.Visible = true;
            this.TxbResponsable.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbResponsable.Location = new System.Drawing.Point(149, 195);
            this.TxbResponsable.Name = "TxbResponsable";
            this.TxbResponsable.Size = new System.Drawing.Size(115, 18);
            this.TxbResponsable.TabIndex = 12;
            this.TxbResponsable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX21
            this.LabelX21.AutoSize = true;
            this.LabelX21.BackColor = System.Drawing.Color.Transparent;
            this.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX21.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX21.Location = new System.Drawing.Point(6, 195);
            this.LabelX21.Name = "LabelX21";
            this.LabelX21.Size = new System.Drawing.Size(73, 16);
            this.LabelX21.TabIndex = 171;
            this.LabelX21.Text = "Responsable";
            // TxbUbiDestinoDesc
            this.TxbUbiDestinoDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbUbiDestinoDesc.Border.PaddingBottom = 2;
            this.TxbUbiDestinoDesc.Border.PaddingLeft = 4;
            this.TxbUbiDestinoDesc.Border.PaddingRight = 4;
            this.TxbUbiDestinoDesc.Border.PaddingTop = 2;
            this.TxbUbiDestinoDesc.Enabled = false;
            this.TxbUbiDestinoDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbUbiDestinoDesc.Location = new System.Drawing.Point(272, 102);
            this.TxbUbiDestinoDesc.Name = "TxbUbiDestinoDesc";
            this.TxbUbiDestinoDesc.Size = new System.Drawing.Size(303, 18);
            this.TxbUbiDestinoDesc.TabIndex = 9;
            // TxbUbiOrigenDesc
            this.TxbUbiOrigenDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbUbiOrigenDesc.Border.PaddingBottom = 2;
            this.TxbUbiOrigenDesc.Border.PaddingLeft = 4;
            this.TxbUbiOrigenDesc.Border.PaddingRight = 4;
            this.TxbUbiOrigenDesc.Border.PaddingTop = 2;
            this.TxbUbiOrigenDesc.Enabled = false;
            this.TxbUbiOrigenDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbUbiOrigenDesc.Location = new System.Drawing.Point(272, 40);
            this.TxbUbiOrigenDesc.Margin = new System.Windows.Forms.Padding(5);
            this.TxbUbiOrigenDesc.Name = "TxbUbiOrigenDesc";
            this.TxbUbiOrigenDesc.Size = new System.Drawing.Size(303, 18);
            this.TxbUbiOrigenDesc.TabIndex = 6;
            // TxbUbiDestino
            this.TxbUbiDestino.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbUbiDestino.Border.PaddingBottom = 2;
            this.TxbUbiDestino.Border.PaddingLeft = 4;
            this.TxbUbiDestino.Border.PaddingRight = 4;
            this.TxbUbiDestino.Border.PaddingTop = 2;
            this.TxbUbiDestino.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbUbiDestino.ButtonCustom.Visible = true;
            this.TxbUbiDestino.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbUbiDestino.Location = new System.Drawing.Point(149, 102);
            this.TxbUbiDestino.Name = "TxbUbiDestino";
            this.TxbUbiDestino.Size = new System.Drawing.Size(115, 18);
            this.TxbUbiDestino.TabIndex = 8;
            this.TxbUbiDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX6
            this.LabelX6.AutoSize = true;
            this.LabelX6.BackColor = System.Drawing.Color.Transparent;
            this.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX6.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX6.Location = new System.Drawing.Point(6, 102);
            this.LabelX6.Name = "LabelX6";
            this.LabelX6.Size = new System.Drawing.Size(99, 16);
            this.LabelX6.TabIndex = 107;
            this.LabelX6.Text = "Ubicacion Destino";
            // TxbUbiOrigen
            this.TxbUbiOrigen.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbUbiOrigen.Border.PaddingBottom = 2;
            this.TxbUbiOrigen.Border.PaddingLeft = 4;
            this.TxbUbiOrigen.Border.PaddingRight = 4;
            this.TxbUbiOrigen.Border.PaddingTop = 2;
            this.TxbUbiOrigen.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbUbiOrigen.ButtonCustom.Visible = true;
            this.TxbUbiOrigen.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbUbiOrigen.Location = new System.Drawing.Point(149, 40);
            this.TxbUbiOrigen.Name = "TxbUbiOrigen";
            this.TxbUbiOrigen.Size = new System.Drawing.Size(115, 18);
            this.TxbUbiOrigen.TabIndex = 5;
            this.TxbUbiOrigen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX3
            this.LabelX3.AutoSize = true;
            this.LabelX3.BackColor = System.Drawing.Color.Transparent;
            this.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX3.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX3.Location = new System.Drawing.Point(6, 42);
            this.LabelX3.Name = "LabelX3";
            this.LabelX3.Size = new System.Drawing.Size(95, 16);
            this.LabelX3.TabIndex = 102;
            this.LabelX3.Text = "Ubicacion Origen";
            // Perdida
            this.Perdida.Text = "Perdida";
            // FrmAfiMovimientos
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(594, 397);
            this.Controls.Add(this.GroupPanel1);
            this.Controls.Add(this.GroupPanel3);
            this.Controls.Add(this.Bar2);
            this.Controls.Add(this.RibbonControl2);
            this.EnableGlass = false;
            this.FlattenMDIBorder = false;
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(594, 398);
            this.MinimumSize = new System.Drawing.Size(594, 398);
            this.Name = "FrmAfiMovimientos";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Ingreso Movimiento";
            ((System.ComponentModel.ISupportInitialize)(this.Bar2)).EndInit();
            this.TabControlPanel1.ResumeLayout(false);
            this.GroupPanel3.ResumeLayout(false);
            this.GroupPanel3.PerformLayout();
            this.GroupPanel1.ResumeLayout(false);
            this.GroupPanel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DtpFechaMov)).EndInit();
            this.ResumeLayout(false);

        }

        /// <summary>
        /// A plain wrapper property. As with every setter here, the setter is marked Synchronized,
        /// so it locks the form instance while it assigns.
        /// </summary>
        internal virtual DevComponents.DotNetBar.RibbonControl RibbonControl2
        {
            [DebuggerNonUserCode]
            get
            {
                return _RibbonControl2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _RibbonControl2 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Office2007StartButton Office2007StartButton2
        {
            [DebuggerNonUserCode]
            get
            {
                return _Office2007StartButton2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Office2007StartButton2 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer5
        {
            [DebuggerNonUserCode]
            get
            {
                return _ItemContainer5;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _ItemContainer5 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer6
        {
            [DebuggerNonUserCode]
            get
            {
                return _ItemContainer6;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _ItemContainer6 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer7
        {
            [DebuggerNonUserCode]
            get
            {
                return _ItemContainer7;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _ItemContainer7 = value;
            }
        }

        /// <summary>
        /// Assigning this property, as InitializeComponent does, connects BtnNuevo_Click. Assigning
        /// null detaches it from the previous button.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem BtnNuevo
        {
            [DebuggerNonUserCode]
            get
            {
                return _BtnNuevo;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Each setter moves the event handlers from the old control to the new one, so
                // replacing the control keeps its events wired up exactly once.
                EventHandler value2 = BtnNuevo_Click;
                // The current button is read before the field is overwritten, so its handler can
                // be removed from the button that is being replaced.
                DevComponents.DotNetBar.ButtonItem btnNuevo = _BtnNuevo;
                if (btnNuevo != null)
                {
                    btnNuevo.Click -= value2;
                }
                // The field changes only after the old handler has been removed. The new value is
                // then read back and wired if it is not null.
                _BtnNuevo = value;
                btnNuevo = _BtnNuevo;
                if (btnNuevo != null)
                {
                    btnNuevo.Click += value2;
                }
            }
        }

        /// <summary>
        /// Connects BtnGuardar_Click to whichever button is assigned. Replacing the button moves
        /// the handler, so it never fires twice.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem BtnGuardar
        {
            [DebuggerNonUserCode]
            get
            {
                return _BtnGuardar;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = BtnGuardar_Click;
                DevComponents.DotNetBar.ButtonItem btnGuardar = _BtnGuardar;
                if (btnGuardar != null)
                {
                    btnGuardar.Click -= value2;
                }
                _BtnGuardar = value;
                btnGuardar = _BtnGuardar;
                if (btnGuardar != null)
                {
                    btnGuardar.Click += value2;
                }
            }
        }

        /// <summary>
        /// Connects BtnEliminar_Click in the same remove-then-add way as the other button
        /// properties.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem BtnEliminar
        {
            [DebuggerNonUserCode]
            get
            {
                return _BtnEliminar;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = BtnEliminar_Click;
                DevComponents.DotNetBar.ButtonItem btnEliminar = _BtnEliminar;
                if (btnEliminar != null)
                {
                    btnEliminar.Click -= value2;
                }
                _BtnEliminar = value;
                btnEliminar = _BtnEliminar;
                if (btnEliminar != null)
                {
                    btnEliminar.Click += value2;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer8
        {
            [DebuggerNonUserCode]
            get
            {
                return _ItemContainer8;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _ItemContainer8 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem23
        {
            [DebuggerNonUserCode]
            get
            {
                return _ButtonItem23;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _ButtonItem23 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Bar Bar2
        {
            [DebuggerNonUserCode]
            get
            {
                return _Bar2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Bar2 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelItem lblInfo
        {
            [DebuggerNonUserCode]
            get
            {
                return _lblInfo;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _lblInfo = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelItem lblnombrefantasia
        {
            [DebuggerNonUserCode]
            get
            {
                return _lblnombrefantasia;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _lblnombrefantasia = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel6
        {
            [DebuggerNonUserCode]
            get
            {
                return _GroupPanel6;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _GroupPanel6 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX14
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX14;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX14 = value;
            }
        }

        internal virtual TextBox TxtDireccion
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxtDireccion;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _TxtDireccion = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX13
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX13;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX13 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX12
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX12;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX12 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX11
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX11;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX11 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX9
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX9;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX9 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX22
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX22;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX22 = value;
            }
        }

        internal virtual ComboBox cmbRegion
        {
            [DebuggerNonUserCode]
            get
            {
                return _cmbRegion;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _cmbRegion = value;
            }
        }

        internal virtual ComboBox cmbComuna
        {
            [DebuggerNonUserCode]
            get
            {
                return _cmbComuna;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _cmbComuna = value;
            }
        }

        internal virtual ComboBox cmbTipoActivo
        {
            [DebuggerNonUserCode]
            get
            {
                return _cmbTipoActivo;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _cmbTipoActivo = value;
            }
        }

        internal virtual ComboBox cmbCondicion
        {
            [DebuggerNonUserCode]
            get
            {
                return _cmbCondicion;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _cmbCondicion = value;
            }
        }

        internal virtual ComboBox cmbIdTipoBien
        {
            [DebuggerNonUserCode]
            get
            {
                return _cmbIdTipoBien;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _cmbIdTipoBien = value;
            }
        }

        internal virtual DevComponents.DotNetBar.TabControlPanel TabControlPanel1
        {
            [DebuggerNonUserCode]
            get
            {
                return _TabControlPanel1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _TabControlPanel1 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.TabItem TabItem3
        {
            [DebuggerNonUserCode]
            get
            {
                return _TabItem3;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _TabItem3 = value;
            }
        }

        /// <summary>
        /// Connects BtnLimpiar_Click. Limpiar and Nuevo differ in the id box: Limpiar leaves it
        /// empty and enabled, while Nuevo sets "*" and locks it.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem BtnLimpiar
        {
            [DebuggerNonUserCode]
            get
            {
                return _BtnLimpiar;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = BtnLimpiar_Click;
                DevComponents.DotNetBar.ButtonItem btnLimpiar = _BtnLimpiar;
                if (btnLimpiar != null)
                {
                    btnLimpiar.Click -= value2;
                }
                _BtnLimpiar = value;
                btnLimpiar = _BtnLimpiar;
                if (btnLimpiar != null)
                {
                    btnLimpiar.Click += value2;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel3
        {
            [DebuggerNonUserCode]
            get
            {
                return _GroupPanel3;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _GroupPanel3 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX1
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX1 = value;
            }
        }

        /// <summary>
        /// Wires four handlers for the id box. The button and F4 open the movement lookup, KeyPress
        /// filters characters and turns Enter into Tab, and Leave runs Consulta.
        /// </summary>
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbID
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbID;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Handler delegates are built once and used for both removal and addition, so
                // equal delegates are detached from the old box.
                EventHandler value2 = TxbID_ButtonCustomClick;
                KeyPressEventHandler value3 = TxbID_KeyPress;
                EventHandler value4 = TxbID_Leave;
                KeyEventHandler value5 = TxbID_KeyDown;
                DevComponents.DotNetBar.Controls.TextBoxX txbID = _TxbID;
                if (txbID != null)
                {
                    txbID.ButtonCustomClick -= value2;
                    txbID.KeyPress -= value3;
                    txbID.Leave -= value4;
                    txbID.KeyDown -= value5;
                }
                _TxbID = value;
                txbID = _TxbID;
                if (txbID != null)
                {
                    txbID.ButtonCustomClick += value2;
                    txbID.KeyPress += value3;
                    txbID.Leave += value4;
                    txbID.KeyDown += value5;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel1
        {
            [DebuggerNonUserCode]
            get
            {
                return _GroupPanel1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _GroupPanel1 = value;
            }
        }

        /// <summary>
        /// Wires the destination box. The button and F4 open the location lookup without any flags,
        /// KeyPress filters to digits, and Leave checks the location and reads the destination
        /// stock.
        /// </summary>
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbUbiDestino
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbUbiDestino;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = TxbUbiDestino_ButtonCustomClick;
                KeyPressEventHandler value3 = TxbUbiDestino_KeyPress;
                EventHandler value4 = TxbUbiDestino_Leave;
                KeyEventHandler value5 = TxbUbiDestino_KeyDown;
                DevComponents.DotNetBar.Controls.TextBoxX txbUbiDestino = _TxbUbiDestino;
                if (txbUbiDestino != null)
                {
                    txbUbiDestino.ButtonCustomClick -= value2;
                    txbUbiDestino.KeyPress -= value3;
                    txbUbiDestino.Leave -= value4;
                    txbUbiDestino.KeyDown -= value5;
                }
                _TxbUbiDestino = value;
                txbUbiDestino = _TxbUbiDestino;
                if (txbUbiDestino != null)
                {
                    txbUbiDestino.ButtonCustomClick += value2;
                    txbUbiDestino.KeyPress += value3;
                    txbUbiDestino.Leave += value4;
                    txbUbiDestino.KeyDown += value5;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX6
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX6;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX6 = value;
            }
        }

        /// <summary>
        /// Wires the origin box. The button path passes the asset to the lookup, Leave checks the
        /// location and fills TxbOrigenStock, and KeyPress filters to digits.
        /// </summary>
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbUbiOrigen
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbUbiOrigen;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = TxbUbiOrigen_ButtonCustomClick;
                KeyPressEventHandler value3 = TxbUbiOrigen_KeyPress;
                EventHandler value4 = TxbUbiOrigen_Leave;
                KeyEventHandler value5 = TxbUbiOrigen_KeyDown;
                DevComponents.DotNetBar.Controls.TextBoxX txbUbiOrigen = _TxbUbiOrigen;
                if (txbUbiOrigen != null)
                {
                    txbUbiOrigen.ButtonCustomClick -= value2;
                    txbUbiOrigen.KeyPress -= value3;
                    txbUbiOrigen.Leave -= value4;
                    txbUbiOrigen.KeyDown -= value5;
                }
                _TxbUbiOrigen = value;
                txbUbiOrigen = _TxbUbiOrigen;
                if (txbUbiOrigen != null)
                {
                    txbUbiOrigen.ButtonCustomClick += value2;
                    txbUbiOrigen.KeyPress += value3;
                    txbUbiOrigen.Leave += value4;
                    txbUbiOrigen.KeyDown += value5;
                }
            }
        }

        /// <summary>
        /// Wires the asset box. Leave resolves either a numeric id or a 13-character code and can
        /// fill the origin from the parameters, and KeyPress filters to digits.
        /// </summary>
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbIDActivo
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbIDActivo;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = TxbIDActivo_ButtonCustomClick;
                KeyPressEventHandler value3 = TxbIDActivo_KeyPress;
                EventHandler value4 = TxbIDActivo_Leave;
                KeyEventHandler value5 = TxbIDActivo_KeyDown;
                DevComponents.DotNetBar.Controls.TextBoxX txbIDActivo = _TxbIDActivo;
                if (txbIDActivo != null)
                {
                    txbIDActivo.ButtonCustomClick -= value2;
                    txbIDActivo.KeyPress -= value3;
                    txbIDActivo.Leave -= value4;
                    txbIDActivo.KeyDown -= value5;
                }
                _TxbIDActivo = value;
                txbIDActivo = _TxbIDActivo;
                if (txbIDActivo != null)
                {
                    txbIDActivo.ButtonCustomClick += value2;
                    txbIDActivo.KeyPress += value3;
                    txbIDActivo.Leave += value4;
                    txbIDActivo.KeyDown += value5;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX5
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX5;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX5 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX3
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX3;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX3 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbUbiDestinoDesc
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbUbiDestinoDesc;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _TxbUbiDestinoDesc = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbUbiOrigenDesc
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbUbiOrigenDesc;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _TxbUbiOrigenDesc = value;
            }
        }

        /// <summary>
        /// Wires the responsible box. Its button and F4 open the responsible lookup, and Leave
        /// shows the name or alerts when the id does not exist.
        /// </summary>
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbResponsable
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbResponsable;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = TxbResponsable_ButtonCustomClick;
                KeyPressEventHandler value3 = TxbResponsable_KeyPress;
                EventHandler value4 = TxbResponsable_Leave;
                KeyEventHandler value5 = TxbResponsable_KeyDown;
                DevComponents.DotNetBar.Controls.TextBoxX txbResponsable = _TxbResponsable;
                if (txbResponsable != null)
                {
                    txbResponsable.ButtonCustomClick -= value2;
                    txbResponsable.KeyPress -= value3;
                    txbResponsable.Leave -= value4;
                    txbResponsable.KeyDown -= value5;
                }
                _TxbResponsable = value;
                txbResponsable = _TxbResponsable;
                if (txbResponsable != null)
                {
                    txbResponsable.ButtonCustomClick += value2;
                    txbResponsable.KeyPress += value3;
                    txbResponsable.Leave += value4;
                    txbResponsable.KeyDown += value5;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX21
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX21;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX21 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbRespDesc
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbRespDesc;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _TxbRespDesc = value;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonItem BtnImprimirVale
        {
            [DebuggerNonUserCode]
            get
            {
                return _BtnImprimirVale;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _BtnImprimirVale = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX4
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX4;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX4 = value;
            }
        }

        internal virtual DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFechaMov
        {
            [DebuggerNonUserCode]
            get
            {
                return _DtpFechaMov;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _DtpFechaMov = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbOrigenStock
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbOrigenStock;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _TxbOrigenStock = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX2
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX2 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX8
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX8;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX8 = value;
            }
        }

        /// <summary>
        /// Only KeyPress is attached to the quantity box. There is no lookup button handler and no
        /// Leave check for it.
        /// </summary>
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbCantidad
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbCantidad;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                KeyPressEventHandler value2 = TxbCantidad_KeyPress;
                DevComponents.DotNetBar.Controls.TextBoxX txbCantidad = _TxbCantidad;
                if (txbCantidad != null)
                {
                    txbCantidad.KeyPress -= value2;
                }
                _TxbCantidad = value;
                txbCantidad = _TxbCantidad;
                if (txbCantidad != null)
                {
                    txbCantidad.KeyPress += value2;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX7
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX7;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX7 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbDestinoStock
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbDestinoStock;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _TxbDestinoStock = value;
            }
        }

        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbActivoDesc
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbActivoDesc;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _TxbActivoDesc = value;
            }
        }

        internal virtual RichTextBox TxbNotas
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxbNotas;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _TxbNotas = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LabelX10
        {
            [DebuggerNonUserCode]
            get
            {
                return _LabelX10;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LabelX10 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.LabelX LblMotivo
        {
            [DebuggerNonUserCode]
            get
            {
                return _LblMotivo;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LblMotivo = value;
            }
        }

        /// <summary>
        /// CmbMotivo has no event handler. Its Visible flag and SelectedIndex are read directly by
        /// Grabar and set by Load and Consulta.
        /// </summary>
        internal virtual DevComponents.DotNetBar.Controls.ComboBoxEx CmbMotivo
        {
            [DebuggerNonUserCode]
            get
            {
                return _CmbMotivo;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _CmbMotivo = value;
            }
        }

        internal virtual DevComponents.Editors.ComboItem Venta
        {
            [DebuggerNonUserCode]
            get
            {
                return _Venta;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Venta = value;
            }
        }

        internal virtual DevComponents.Editors.ComboItem Daño
        {
            [DebuggerNonUserCode]
            get
            {
                return _Daño;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Daño = value;
            }
        }

        internal virtual DevComponents.Editors.ComboItem Perdida
        {
            [DebuggerNonUserCode]
            get
            {
                return _Perdida;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Perdida = value;
            }
        }

        /// <summary>
        /// Created in Load from MdlVariables.StrCon. TxbIDActivo_Leave calls Leer on it at each
        /// lookup to read UbiAutomatico, so it is null until Load has run.
        /// </summary>
        private ClsParametrosCon parametrosCon;
        /// <summary>
        /// Values of the loaded movement. Edits and deletes are measured against them, so they must
        /// match what is stored.
        /// </summary>
        private int ubiOrigen = 0;
        private int ubiDestino = 0;
        /// <summary>
        /// Zero in all three fields means no stored movement is loaded. Nuevo and Limpiar reset
        /// them, and after an edit Grabar reloads them from the form so that a second save compares
        /// against the values just written.
        /// </summary>
        private int cantidadMovida = 0;
        /// <summary>
        /// Set by the caller before showing the form to enable write-off mode: the reason combo is
        /// shown and the destination is fixed.
        /// </summary>
        public bool movimientoBajar = false;
        /// <summary>
        /// When set by the caller before showing, the form opens a new movement for this asset. In
        /// write-off mode it also closes itself after saving.
        /// </summary>
        public int idActivo = 0;
        public bool cerrarAlGuardar = false;
        /// <summary>
        /// When set by the caller, this movement is loaded on open.
        /// </summary>
        public int idMovimiento = 0;

        /// <summary>
        /// Load is attached before InitializeComponent. The handler only runs when the form is
        /// shown, so all controls exist by then.
        /// </summary>
        public FrmAfiMovimientos()
        {
            Load += FrmAfiMovimientos_Load;
            InitializeComponent();
        }

        /// <summary>
        /// The order of steps matters. Limpiar runs before the mode flags are applied. An idActivo
        /// preloads the asset. Write-off mode then fixes the destination to 999 and locks it. An
        /// idMovimiento given last overrides everything and loads that movement.
        /// </summary>
        private void FrmAfiMovimientos_Load(object sender, EventArgs e)
        {
            // Puts the upper-cased nombrefantasia of FrmMenuPrincipal.unRegistro into the
            // right-hand status label, wrapped in <b> tags. That object must already be populated
            // when this form loads.
            lblnombrefantasia.Text = "<b>" + My.MyProject.Forms.FrmMenuPrincipal.unRegistro.nombrefantasia.ToUpper() + "</b>";
            // parametrosCon must exist before any Leave of TxbIDActivo runs, so it is created here
            // ahead of the preloading steps below.
            parametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            // Limpiar runs first so that every field starts empty. The lines that follow then
            // switch on write-off mode, preload the asset, or choose new-record mode.
            Limpiar();
            LblMotivo.Visible = movimientoBajar;
            CmbMotivo.Visible = movimientoBajar;
            if (idActivo > 0)
            {
                // Nuevo sets "*" and clears the fields before the asset id is written into its
                // box, so the preloaded asset starts a new movement.
                Nuevo();
                TxbIDActivo.Text = Conversions.ToString(idActivo);
                TxbUbiOrigen.Select();
            }
            // New-record mode is the default on open: "*" in a locked ID box.
            TxbID.Text = "*";
            TxbID.Enabled = false;
            TxbIDActivo.Select();
            if (movimientoBajar)
            {
                // The destination is fixed to 999. Because Nuevo and Limpiar skip the destination
                // boxes while movimientoBajar is true, this value stays after later clears.
                TxbUbiDestino.Text = Conversions.ToString(999);
                TxbUbiDestino.Select();
                TxbUbiDestino.Enabled = false;
                // Write-off mode always starts with the first reason selected, so a reason is
                // never missing on save.
                CmbMotivo.SelectedIndex = 0;
                // Selecting these boxes in turn makes each Leave handler run, which fills
                // descriptions and stock before the user types.
                TxbUbiOrigen.Select();
                TxbIDActivo.Select();
            }

            // This check comes last, so a requested movement replaces the "*" new-record state set
            // above. Consulta reads the id back from TxbID.
            if (idMovimiento > 0)
            {
                TxbID.Text = Conversions.ToString(idMovimiento);
                Consulta();
            }
        }

        /// <summary>
        /// The lookup dialogs return their choice through the shared MdlVariables.retornoInteger.
        /// It is cleared first so that 0 afterwards means nothing was chosen.
        /// </summary>
        private void TxbID_ButtonCustomClick(object sender, EventArgs e)
        {
            var obj = new ayuAfiMovimientos();
            MdlVariables.retornoInteger = 0L;
            obj.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbID.Text = MdlVariables.retornoInteger.ToString();
                // Tab moves focus away, which fires Leave and loads the chosen record.
                SendKeys.Send("{TAB}");
            }
        }

        private void TxbIDActivo_ButtonCustomClick(object sender, EventArgs e)
        {
            var obj = new ayuAfiBienesMov();
            // Tells the asset lookup whether this is a write-off movement.
            obj.movimientoBaja = movimientoBajar;
            MdlVariables.retornoInteger = 0L;
            obj.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbIDActivo.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// Unlike the destination lookup, the origin lookup is called with movimiento set to true
        /// and, when the asset box is filled, the asset id.
        /// </summary>
        private void TxbUbiOrigen_ButtonCustomClick(object sender, EventArgs e)
        {
            var obj = new ayuAfiUbicaciones();
            obj.movimiento = true;
            MdlVariables.retornoInteger = 0L;
            // Passes the asset so the location lookup can restrict its list. Conversions.ToInteger
            // throws on non-numeric text.
            if (!string.IsNullOrEmpty(TxbIDActivo.Text))
                obj.activo = Conversions.ToInteger(TxbIDActivo.Text);
            obj.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbUbiOrigen.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// The destination lookup is opened with no flags, so it lists locations without
        /// restriction by asset.
        /// </summary>
        private void TxbUbiDestino_ButtonCustomClick(object sender, EventArgs e)
        {
            var obj = new ayuAfiUbicaciones();
            MdlVariables.retornoInteger = 0L;
            obj.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbUbiDestino.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        /// <summary>
        /// The returned responsible id goes into the box, and the Tab that follows runs
        /// TxbResponsable_Leave to show the name.
        /// </summary>
        private void TxbResponsable_ButtonCustomClick(object sender, EventArgs e)
        {
            var obj = new ayuAfiResponsables();
            MdlVariables.retornoInteger = 0L;
            obj.ShowDialog();
            if (MdlVariables.retornoInteger != 0L)
            {
                TxbResponsable.Text = MdlVariables.retornoInteger.ToString();
                SendKeys.Send("{TAB}");
            }
        }

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
            Nuevo();
        }

        private void BtnLimpiar_Click(object sender, EventArgs e)
        {
            Limpiar();
        }

        private void BtnGuardar_Click(object sender, EventArgs e)
        {
            // Validar only checks for empty boxes. Non-numeric text that reaches Grabar makes a
            // ToInteger call throw inside its try block, which shows an alert. The bool result of
            // Grabar is not used here.
            if (!Validar())
                return;
            Grabar();
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            // Eliminar reverses stock using the cached values from Consulta, so a movement has to
            // be loaded before this button has any effect on stock.
            Eliminar();
        }

        /// <summary>
        /// Prepares a new record with the "*" marker and clears the cached values, so Grabar treats
        /// the next save as new. In write-off mode the fixed destination is kept. Notes are not
        /// cleared here, unlike in Limpiar.
        /// </summary>
        private void Nuevo()
        {
            try
            {
                TxbID.Text = "*";
                TxbID.Enabled = false;
                TxbIDActivo.Text = "";
                TxbActivoDesc.Text = "";
                // DateAndTime.Now includes the time of day, so a new movement's date carries the
                // current time, not midnight.
                DtpFechaMov.Value = DateAndTime.Now;
                TxbUbiOrigen.Text = "";
                TxbUbiOrigen.Enabled = true;
                TxbUbiOrigenDesc.Text = "";
                TxbOrigenStock.Text = "";
                if (!movimientoBajar)
                {
                    TxbUbiDestino.Text = "";
                    TxbUbiDestinoDesc.Text = "";
                }
                TxbDestinoStock.Text = "";
                TxbCantidad.Text = "";
                TxbResponsable.Text = "";
                TxbRespDesc.Text = "";
                // Both buttons are enabled again, because Consulta may have disabled them for a
                // read-only movement or an entry movement.
                BtnGuardar.Enabled = true;
                BtnEliminar.Enabled = true;
                ubiOrigen = 0;
                ubiDestino = 0;
                cantidadMovida = 0;
                TxbID.Select();
            }
            catch (Exception ex)
            {
                // SetProjectError and ClearProjectError update Visual Basic's Err state around the
                // catch. The exception is still only reported through Alerta_Msgbox.
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Clears the form and re-enables ID entry, so an existing movement can be typed in. The
        /// cached origin, destination and quantity are reset to 0.
        /// </summary>
        private void Limpiar()
        {
            try
            {
                // An empty, enabled TxbID lets the user type an existing id. When focus leaves the
                // box still empty, Consulta turns it into "*" new-record mode.
                TxbID.Text = "";
                TxbID.Enabled = true;
                TxbIDActivo.Text = "";
                TxbActivoDesc.Text = "";
                DtpFechaMov.Value = DateAndTime.Now;
                TxbUbiOrigen.Text = "";
                TxbUbiOrigen.Enabled = true;
                TxbUbiOrigenDesc.Text = "";
                TxbOrigenStock.Text = "";
                if (!movimientoBajar)
                {
                    TxbUbiDestino.Text = "";
                    TxbUbiDestinoDesc.Text = "";
                }
                TxbDestinoStock.Text = "";
                TxbCantidad.Text = "";
                TxbResponsable.Text = "";
                TxbRespDesc.Text = "";
                TxbNotas.Text = "";
                BtnGuardar.Enabled = true;
                BtnEliminar.Enabled = true;
                ubiOrigen = 0;
                ubiDestino = 0;
                cantidadMovida = 0;
                // Focus goes to the id box, which is enabled here, so typing an id and pressing
                // Enter loads a movement.
                TxbID.Select();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al limpiar: " + ex.Message, "Alerta");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Loads movement TxbID into the form and caches its origin, destination and quantity.
        /// Grabar and Eliminar compute stock differences from these cached values. An empty id or
        /// "*" puts the form into new-record mode instead.
        /// </summary>
        private void Consulta()
        {
            try
            {
                // Only ids other than "*" and empty are looked up. For example "15" is read from
                // storage, while "*" and "" fall to the else branch below.
                if (Operators.CompareString(TxbID.Text, "*", false) != 0 & Operators.CompareString(TxbID.Text, "", false) != 0)
                {
                    var objAfiMovimientos = new ClsAfiMovimientos();
                    // Conversions.ToInteger throws on non-numeric text, and the catch at the end
                    // reports that as an error while checking the movement.
                    objAfiMovimientos.Id = Conversions.ToInteger(TxbID.Text);
                    objAfiMovimientos.IdActivo = 0;
                    if (objAfiMovimientos.Leer())
                    {
                        // Write-off movements, and any movement stored with a reason, are
                        // read-only here: saving is disabled.
                        if (movimientoBajar | objAfiMovimientos.Motivo != -1)
                            BtnGuardar.Enabled = false;
                        // These three fields are the baseline that Grabar compares edits against
                        // and that Eliminar reverses. They are set here, reset by Nuevo and
                        // Limpiar, and refreshed by Grabar after an edit.
                        ubiOrigen = objAfiMovimientos.UbicacionOrigen;
                        ubiDestino = objAfiMovimientos.UbicacionDestino;
                        cantidadMovida = objAfiMovimientos.Cantidad;
                        // The id box is locked while a movement is shown. Limpiar enables it again
                        // so another id can be typed.
                        TxbID.Enabled = false;
                        TxbIDActivo.Text = Conversions.ToString(objAfiMovimientos.IdActivo);
                        // The asset name comes from a separate ClsAfiBienes read. If that read
                        // fails, TxbActivoDesc keeps whatever text it had before.
                        var objAfiBienes = new ClsAfiBienes();
                        objAfiBienes.Id = objAfiMovimientos.IdActivo;
                        if (objAfiBienes.Leer())
                            TxbActivoDesc.Text = objAfiBienes.Nombre;
                        TxbUbiOrigen.Text = Conversions.ToString(objAfiMovimientos.UbicacionOrigen);
                        var objAfiUbicaciones = new ClsAfiUbicaciones();
                        objAfiUbicaciones.Id = objAfiMovimientos.UbicacionOrigen;
                        // Origin 0 marks an asset entry. It cannot be edited or deleted from this
                        // form, and no location lookup is made for it.
                        if (objAfiMovimientos.UbicacionOrigen == 0)
                        {
                            TxbUbiOrigenDesc.Text = "ENTRADA ACTIVO";
                            TxbUbiOrigen.Enabled = false;
                            BtnGuardar.Enabled = false;
                            BtnEliminar.Enabled = false;
                        }
                        else if (objAfiUbicaciones.Leer())
                        {
                            TxbUbiOrigenDesc.Text = objAfiUbicaciones.Nombre;
                        }
                        // The stock shown is read with LeerUltimoStock for the stored origin. It
                        // is not taken from the movement's own saved Stock field.
                        var objAfiStock = new ClsAfiStock();
                        objAfiStock.IdActivo = objAfiMovimientos.IdActivo;
                        objAfiStock.Ubicacion = objAfiMovimientos.UbicacionOrigen;
                        // LeerUltimoStock returns -1 when there is no stock row; the form shows 0
                        // in that case.
                        int origenStock = objAfiStock.LeerUltimoStock();
                        if (origenStock != -1)
                            TxbOrigenStock.Text = Conversions.ToString(origenStock);
                        else
                        {
                            TxbOrigenStock.Text = Conversions.ToString(0);
                        }
                        TxbUbiDestino.Text = Conversions.ToString(objAfiMovimientos.UbicacionDestino);
                        objAfiUbicaciones.Id = objAfiMovimientos.UbicacionDestino;
                        if (objAfiUbicaciones.Leer())
                            TxbUbiDestinoDesc.Text = objAfiUbicaciones.Nombre;
                        // The same ClsAfiStock object is reused: only Ubicacion changes to the
                        // destination, and the asset stays the same.
                        objAfiStock.IdActivo = objAfiMovimientos.IdActivo;
                        objAfiStock.Ubicacion = objAfiMovimientos.UbicacionDestino;
                        int destinoStock = objAfiStock.LeerUltimoStock();
                        if (destinoStock != -1)
                            TxbDestinoStock.Text = Conversions.ToString(destinoStock);
                        else
                        {
                            TxbDestinoStock.Text = Conversions.ToString(0);
                        }
                        TxbCantidad.Text = Conversions.ToString(objAfiMovimientos.Cantidad);
                        TxbResponsable.Text = Conversions.ToString(objAfiMovimientos.Responsable);
                        var objAfiResponsables = new ClsAfiResponsables();
                        objAfiResponsables.Id = objAfiMovimientos.Responsable;
                        if (objAfiResponsables.Leer())
                            TxbRespDesc.Text = objAfiResponsables.Nombre;
                        TxbNotas.Text = objAfiMovimientos.Notas;
                        // A reason of -1 means none. Other values index CmbMotivo directly: Venta,
                        // Daño, Perdida in that order.
                        if (objAfiMovimientos.Motivo != -1)
                            CmbMotivo.SelectedIndex = objAfiMovimientos.Motivo;
                    }
                    else
                    {
                        // An unknown id leaves the other fields as they were and sends focus back
                        // to TxbID so that another id can be entered.
                        MdlVariables.Alerta_Msgbox("Movimiento no Existe", "Alerta");
                        TxbID.Focus();
                    }
                }
                else
                {
                    // Both an empty id and "*" end as "*" in a locked box. The other fields are
                    // not cleared on this path.
                    TxbID.Text = "*";
                    TxbID.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al comprobar Movimiento: " + ex.Message, "Error al consultar Movimiento");
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Saves the movement in the form. A TxbID of "*" means a new record whose id comes from
        /// ObtenerUltimoId. Any other non-empty value edits that id. Stock is checked first, then
        /// the movement row is written, then stock rows are adjusted. Returns false on every
        /// failure path and on any exception. On the success paths functionReturnValue is never set
        /// to true, so callers should not rely on the return value.
        /// </summary>
        private bool Grabar()
        {
            bool functionReturnValue = default;
            try
            {
                var objAfiMovimiento = new ClsAfiMovimientos();
                bool nuevoRegistro = false;
                // A "*" takes a new id from ObtenerUltimoId and marks the save as new. A value
                // such as "12" edits movement 12, and an empty box stops with an alert.
                if (Operators.CompareString(TxbID.Text, "*", false) == 0)
                {
                    objAfiMovimiento.Id = objAfiMovimiento.ObtenerUltimoId();
                    nuevoRegistro = true;
                }
                else if (!string.IsNullOrEmpty(TxbID.Text))
                {
                    objAfiMovimiento.Id = Conversions.ToInteger(TxbID.Text);
                }
                else
                {
                    MdlVariables.Alerta_Msgbox("El campo ID está vacío.", "Alerta");
                    functionReturnValue = false;
                    return functionReturnValue;
                }

                // Each ToInteger here throws on non-numeric or empty text. The catch turns that
                // into an alert and a false result before anything is written.
                objAfiMovimiento.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                objAfiMovimiento.FechaMovimiento = DtpFechaMov.Value;
                objAfiMovimiento.UbicacionOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                objAfiMovimiento.UbicacionDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                objAfiMovimiento.Cantidad = Conversions.ToInteger(TxbCantidad.Text);
                // When an existing movement changes quantity, only the difference against the
                // stored quantity is charged to the origin. Example: stored 3, new 5, origin stock
                // 1 gives 1 - (5 - 3) = -1, which is rejected.
                if (!nuevoRegistro & cantidadMovida != objAfiMovimiento.Cantidad)
                {
                    if (ubiOrigen != Conversions.ToInteger(TxbUbiOrigen.Text))
                    {
                        // With a changed origin, TxbOrigenStock holds the new origin's stock once
                        // its Leave has run. Example: new origin stock 4, stored quantity 3, new
                        // quantity 6 gives 4 - 3 = 1 and passes here, then fails the second check
                        // below because 4 < 6.
                        if (Conversions.ToInteger(TxbOrigenStock.Text) - (objAfiMovimiento.Cantidad - cantidadMovida) < 0)
                        {
                            MdlVariables.Alerta_Msgbox("La nueva Ubicacion de Origen no posee el Stock suficiente", "Alerta");
                            functionReturnValue = false;
                            return functionReturnValue;
                        }
                    }
                    else if (Conversions.ToInteger(TxbOrigenStock.Text) - (objAfiMovimiento.Cantidad - cantidadMovida) < 0)
                    {
                        MdlVariables.Alerta_Msgbox("La diferencia de cantidad no puede exeder el stock de Origen", "Alerta");
                        functionReturnValue = false;
                        return functionReturnValue;
                    }

                    // When the origin changed, a second check compares the whole new quantity with
                    // the new origin's stock, so such an edit must pass both tests.
                    if (ubiOrigen != Conversions.ToInteger(TxbUbiOrigen.Text) & Conversions.ToInteger(TxbOrigenStock.Text) < Conversions.ToInteger(TxbCantidad.Text))
                    {
                        MdlVariables.Alerta_Msgbox("La nueva Ubicacion de Origen no posee el Stock suficiente", "Alerta");
                        functionReturnValue = false;
                        return functionReturnValue;
                    }
                }
                else if (nuevoRegistro)
                {
                    // A new record needs positive stock that is at least the quantity. Example:
                    // stock 0 fails the first test, stock 3 with quantity 5 fails the second, and
                    // stock 5 with quantity 5 passes.
                    if (!(Conversions.ToInteger(TxbOrigenStock.Text) > 0))
                    {
                        MdlVariables.Alerta_Msgbox("La Ubicacion de Origen no posee el Stock suficiente", "Alerta");
                        TxbUbiOrigen.Select();
                        functionReturnValue = false;
                        return functionReturnValue;
                    }

                    if (Conversions.ToInteger(TxbOrigenStock.Text) < Conversions.ToInteger(TxbCantidad.Text))
                    {
                        MdlVariables.Alerta_Msgbox("La Ubicacion de Origen no posee el Stock suficiente", "Alerta");
                        TxbUbiOrigen.Select();
                        functionReturnValue = false;
                        return functionReturnValue;
                    }
                }

                objAfiMovimiento.Responsable = Conversions.ToInteger(TxbResponsable.Text);
                objAfiMovimiento.Notas = TxbNotas.Text;
                // Stores the origin stock as read before the movement, not the stock left after
                // it.
                objAfiMovimiento.Stock = Conversions.ToInteger(TxbOrigenStock.Text);
                // The reason index is stored only when the reason combo is shown, that is only in
                // write-off mode. Otherwise -1 marks a movement that has no reason.
                if (CmbMotivo.Visible)
                    objAfiMovimiento.Motivo = CmbMotivo.SelectedIndex;
                else
                {
                    objAfiMovimiento.Motivo = -1;
                }

                // Stock is adjusted only after the movement row is written. If a later stock write
                // fails, the movement row stays saved.
                if (objAfiMovimiento.Grabar())
                {
                    // Three cases follow. A new record writes the origin and destination stock
                    // rows directly. An edit with a changed location moves stock through
                    // ClsAfiBienes.ActualizarStock. An edit with only a new quantity applies the
                    // difference. An edit that changes nothing writes the row and shows no
                    // message.
                    if (nuevoRegistro)
                    {
                        // The asset's current location and responsible person move to the
                        // destination as soon as a new movement is saved, before any stock row is
                        // touched.
                        objAfiMovimiento.ActualizarDatosActivo(objAfiMovimiento.UbicacionDestino, objAfiMovimiento.Responsable);
                        // IdActivo and Ubicacion select the asset's row at the origin for the Leer
                        // call just below.
                        var objAfiStock = new ClsAfiStock();
                        objAfiStock.Id = 0;
                        objAfiStock.IdActivo = objAfiMovimiento.IdActivo;
                        objAfiStock.Ubicacion = objAfiMovimiento.UbicacionOrigen;
                        // If a stock row exists for the asset at the origin, it is overwritten
                        // with origin stock minus quantity. Example: 10 - 4 = 6.
                        if (objAfiStock.Leer())
                        {
                            objAfiStock.CantidadDisponible = Conversions.ToInteger(TxbOrigenStock.Text) - objAfiMovimiento.Cantidad;
                            objAfiStock.FechaUltimaActualizacion = DateAndTime.Now;
                            if (objAfiStock.Grabar())
                            {
                                // Resetting Id to 0 makes Leer look up the destination row by
                                // asset and location instead of reusing the origin row's id.
                                objAfiStock.Id = 0;
                                objAfiStock.Ubicacion = objAfiMovimiento.UbicacionDestino;
                                if (objAfiStock.Leer())
                                {
                                    // Destination stock becomes the displayed destination stock
                                    // plus quantity. Example: 2 + 4 = 6. The figure comes from the
                                    // text box, not from a fresh read.
                                    objAfiStock.CantidadDisponible = Conversions.ToInteger(TxbDestinoStock.Text) + objAfiMovimiento.Cantidad;
                                    objAfiStock.FechaUltimaActualizacion = DateAndTime.Now;
                                    if (!objAfiStock.Grabar())
                                    {
                                        MdlVariables.Alerta_Msgbox("Error al grabar Stock Destino", "Alerta");
                                        functionReturnValue = false;
                                        return functionReturnValue;
                                    }

                                    // The new id is shown only after both stock rows are saved. On
                                    // the error paths above, TxbID keeps "*", so pressing Guardar
                                    // again would take another new id.
                                    TxbID.Text = Conversions.ToString(objAfiMovimiento.Id);
                                    // In write-off mode a saved movement sets the state flag to
                                    // true and blocks further saving. The form closes only when it
                                    // was opened for a given asset (idActivo other than 0).
                                    if (movimientoBajar)
                                    {
                                        BtnGuardar.Enabled = false;
                                        objAfiMovimiento.Estado = true;
                                        // ActualizarEstado is called on the movement object, which
                                        // still carries the asset id and the other values set
                                        // above.
                                        if (objAfiMovimiento.ActualizarEstado())
                                        {
                                            if (idActivo != 0)
                                            {
                                                // The success message and Close happen only when the
                                                // form was opened with an idActivo. Otherwise the
                                                // form stays open with saving disabled and no
                                                // message is shown.
                                                MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                                Close();
                                            }
                                        }
                                        else
                                        {
                                            MdlVariables.Alerta_Msgbox("Error al Actualizar Estado", "Alerta");
                                            functionReturnValue = false;
                                            return functionReturnValue;
                                        }
                                    }
                                    else
                                    {
                                        // When the origin is location 999, saving a normal
                                        // movement sets the state flag back to false.
                                        if (Conversions.ToInteger(TxbUbiOrigen.Text) == 999)
                                        {
                                            objAfiMovimiento.Estado = false;
                                            objAfiMovimiento.ActualizarEstado();
                                        }

                                        MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                    }
                                }
                                else
                                {
                                    // No destination stock row exists, so a new row is created
                                    // under a fresh id. Its value is the displayed destination
                                    // stock plus the quantity.
                                    objAfiStock.Id = objAfiStock.ObtenerUltimoId();
                                    // Example: a shown destination stock of 0, when no row exists,
                                    // plus quantity 4 gives a new row holding 4. Asset and
                                    // destination are already set on the object from the lookup.
                                    objAfiStock.CantidadDisponible = Conversions.ToInteger(TxbDestinoStock.Text) + objAfiMovimiento.Cantidad;
                                    objAfiStock.FechaUltimaActualizacion = DateAndTime.Now;
                                    if (!objAfiStock.Grabar())
                                    {
                                        MdlVariables.Alerta_Msgbox("Error al grabar Stock Destino", "Alerta");
                                        functionReturnValue = false;
                                        return functionReturnValue;
                                    }

                                    // From here on, the write-off and 999 handling repeats the
                                    // existing-row branch above step for step.
                                    TxbID.Text = Conversions.ToString(objAfiMovimiento.Id);
                                    if (movimientoBajar)
                                    {
                                        BtnGuardar.Enabled = false;
                                        objAfiMovimiento.Estado = true;
                                        if (objAfiMovimiento.ActualizarEstado())
                                        {
                                            if (idActivo != 0)
                                            {
                                                MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                                Close();
                                            }
                                        }
                                        else
                                        {
                                            MdlVariables.Alerta_Msgbox("Error al Actualizar Estado", "Alerta");
                                            functionReturnValue = false;
                                            return functionReturnValue;
                                        }
                                    }
                                    else
                                    {
                                        if (Conversions.ToInteger(TxbUbiOrigen.Text) == 999)
                                        {
                                            objAfiMovimiento.Estado = false;
                                            objAfiMovimiento.ActualizarEstado();
                                        }

                                        MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                    }
                                }
                            }
                            else
                            {
                                MdlVariables.Alerta_Msgbox("Error al grabar Stock Origen", "Alerta");
                                functionReturnValue = false;
                                return functionReturnValue;
                            }
                        }
                        else
                        {
                            // This branch runs when no origin stock row exists. A new row is
                            // created under a fresh id, holding origin stock minus quantity.
                            objAfiMovimiento.ActualizarDatosActivo(objAfiMovimiento.UbicacionDestino, objAfiMovimiento.Responsable);
                            // Example: shown origin stock 5 and quantity 5 create an origin row
                            // holding 0. Ubicacion still holds the origin that was set before the
                            // failed Leer.
                            objAfiStock.Id = objAfiStock.ObtenerUltimoId();
                            objAfiStock.CantidadDisponible = Conversions.ToInteger(TxbOrigenStock.Text) - objAfiMovimiento.Cantidad;
                            objAfiStock.FechaUltimaActualizacion = DateAndTime.Now;
                            if (objAfiStock.Grabar())
                            {
                                // As above, Id 0 and the destination make Leer look up the
                                // destination row, not the origin row just written.
                                objAfiStock.Id = 0;
                                objAfiStock.Ubicacion = objAfiMovimiento.UbicacionDestino;
                                if (objAfiStock.Leer())
                                {
                                    // Same destination arithmetic as in the branch where the
                                    // origin row exists: the displayed destination stock plus the
                                    // quantity.
                                    objAfiStock.CantidadDisponible = Conversions.ToInteger(TxbDestinoStock.Text) + objAfiMovimiento.Cantidad;
                                    objAfiStock.FechaUltimaActualizacion = DateAndTime.Now;
                                    if (!objAfiStock.Grabar())
                                    {
                                        MdlVariables.Alerta_Msgbox("Error al grabar Stock Destino", "Alerta");
                                        functionReturnValue = false;
                                        return functionReturnValue;
                                    }

                                    TxbID.Text = Conversions.ToString(objAfiMovimiento.Id);
                                    if (movimientoBajar)
                                    {
                                        BtnGuardar.Enabled = false;
                                        objAfiMovimiento.Estado = true;
                                        if (objAfiMovimiento.ActualizarEstado())
                                        {
                                            if (idActivo != 0)
                                            {
                                                MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                                Close();
                                            }
                                        }
                                        else
                                        {
                                            MdlVariables.Alerta_Msgbox("Error al Actualizar Estado", "Alerta");
                                            functionReturnValue = false;
                                            return functionReturnValue;
                                        }
                                    }
                                    else
                                    {
                                        if (Conversions.ToInteger(TxbUbiOrigen.Text) == 999)
                                        {
                                            objAfiMovimiento.Estado = false;
                                            objAfiMovimiento.ActualizarEstado();
                                        }

                                        MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                    }
                                }
                                else
                                {
                                    objAfiStock.Id = objAfiStock.ObtenerUltimoId();
                                    objAfiStock.CantidadDisponible = Conversions.ToInteger(TxbDestinoStock.Text) + objAfiMovimiento.Cantidad;
                                    objAfiStock.FechaUltimaActualizacion = DateAndTime.Now;
                                    if (!objAfiStock.Grabar())
                                    {
                                        MdlVariables.Alerta_Msgbox("Error al grabar Stock Destino", "Alerta");
                                        functionReturnValue = false;
                                        return functionReturnValue;
                                    }

                                    TxbID.Text = Conversions.ToString(objAfiMovimiento.Id);
                                    if (movimientoBajar)
                                    {
                                        BtnGuardar.Enabled = false;
                                        objAfiMovimiento.Estado = true;
                                        if (objAfiMovimiento.ActualizarEstado())
                                        {
                                            if (idActivo != 0)
                                            {
                                                MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                                Close();
                                            }
                                        }
                                        else
                                        {
                                            MdlVariables.Alerta_Msgbox("Error al Actualizar Estado", "Alerta");
                                            functionReturnValue = false;
                                            return functionReturnValue;
                                        }
                                    }
                                    else
                                    {
                                        if (Conversions.ToInteger(TxbUbiOrigen.Text) == 999)
                                        {
                                            objAfiMovimiento.Estado = false;
                                            objAfiMovimiento.ActualizarEstado();
                                        }

                                        MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                    }
                                }
                            }
                            else
                            {
                                MdlVariables.Alerta_Msgbox("Error al grabar Stock Origen", "Alerta");
                                functionReturnValue = false;
                                return functionReturnValue;
                            }
                        }
                    }
                    else if (objAfiMovimiento.UbicacionOrigen != ubiOrigen | objAfiMovimiento.UbicacionDestino != ubiDestino)
                    {
                        // Reached only for an edit in which the origin or the destination differs
                        // from the loaded values. This test splits on whether the quantity also
                        // changed. In ActualizarStock the flag true adds stock at the location and
                        // false takes it away, which matches how Eliminar reverses a movement.
                        if (Conversions.ToInteger(TxbCantidad.Text) != cantidadMovida)
                        {
                            var objBien = new ClsAfiBienes();
                            int destinoAnterior = ubiDestino;
                            int cantidadAnterior = cantidadMovida;
                            // The origin changed. The stored quantity goes back to the old origin,
                            // and the new quantity is taken from the new origin.
                            if (objAfiMovimiento.UbicacionOrigen != ubiOrigen)
                            {
                                // Example: stored origin 1 with quantity 3, new origin 2 with
                                // quantity 5. Location 1 gets 3 back and location 2 loses 5.
                                objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                objBien.Ubicacion = ubiOrigen;
                                objBien.ActualizarStock(cantidadMovida, true);
                                objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                objBien.Ubicacion = Conversions.ToInteger(TxbUbiOrigen.Text);
                                objBien.ActualizarStock(Conversions.ToInteger(TxbCantidad.Text), false);
                                // The success message here can be followed by a second one from
                                // the destination step below, so one save may show it twice.
                                MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                            }
                            else
                            {
                                // The origin is unchanged, so only the difference is applied.
                                // Example: stored 3, new 5 gives dif 2, taken from the origin.
                                // Stored 5, new 3 gives dif -2, which is negated to 2 and
                                // returned.
                                int dif = Conversions.ToInteger(TxbCantidad.Text) - cantidadMovida;
                                if (dif > 0)
                                {
                                    objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                    objBien.Ubicacion = Conversions.ToInteger(TxbUbiOrigen.Text);
                                    objBien.ActualizarStock(dif, false);
                                    MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                    ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                    ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                    cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                }
                                else if (dif < 0)
                                {
                                    dif *= -1;
                                    objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                    objBien.Ubicacion = Conversions.ToInteger(TxbUbiOrigen.Text);
                                    objBien.ActualizarStock(dif, true);
                                    MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                    ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                    ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                    cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                }
                            }

                            // The origin branch above reloads the cached values from the form, so
                            // the destination and quantity saved before it are used here.
                            if (objAfiMovimiento.UbicacionDestino != destinoAnterior)
                            {
                                // Example: stored destination 7, quantity 3, new destination 8.
                                // Location 7 loses 3. Because the quantity differs, the step above
                                // has already set cantidadMovida to the new quantity, so location
                                // 8 gains that amount or gets a new row holding it.
                                objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                objBien.Ubicacion = destinoAnterior;
                                objBien.ActualizarStock(cantidadAnterior, false);
                                var objStock = new ClsAfiStock();
                                objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                                objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                // LeerActivo decides whether the asset already has a stock row at
                                // the new destination. If not, a new row is created holding the
                                // full quantity from the form.
                                if (objStock.LeerActivo())
                                {
                                    objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                    objBien.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                    objBien.ActualizarStock(cantidadMovida, true);
                                    MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                    ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                    ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                    cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                }
                                else
                                {
                                    // When the asset has no row at the new destination, a row is
                                    // created holding the full quantity from the form, for example
                                    // 5.
                                    objStock.Id = objStock.ObtenerUltimoId();
                                    objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                                    objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                    objStock.CantidadDisponible = Conversions.ToInteger(TxbCantidad.Text);
                                    objStock.FechaUltimaActualizacion = DateAndTime.Now;
                                    if (objStock.Grabar())
                                    {
                                        MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                        ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                        ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                        cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                    }
                                }

                            }
                            else
                            {
                                // The destination is unchanged, so the destination stock moves by
                                // the quantity difference. It rises when dif is positive and falls
                                // when dif is negative.
                                int dif = Conversions.ToInteger(TxbCantidad.Text) - cantidadAnterior;
                                // Example at an unchanged destination 8: stored 3 and new 5 give
                                // dif 2, which is added at 8. Stored 5 and new 3 give dif -2,
                                // which is negated and taken from 8.
                                if (dif > 0)
                                {
                                    var objStock = new ClsAfiStock();
                                    objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                                    objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                    if (objStock.LeerActivo())
                                    {
                                        objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                        objBien.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                        objBien.ActualizarStock(dif, true);
                                        MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                        ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                        ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                        cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                    }
                                    else
                                    {
                                        // With no row at the destination, the new row holds the
                                        // whole new quantity, not just dif.
                                        objStock.Id = objStock.ObtenerUltimoId();
                                        objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                                        objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                        objStock.CantidadDisponible = Conversions.ToInteger(TxbCantidad.Text);
                                        objStock.FechaUltimaActualizacion = DateAndTime.Now;
                                        if (objStock.Grabar())
                                        {
                                            MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                            ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                            ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                            cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                        }
                                    }
                                }
                                else if (dif < 0)
                                {
                                    dif *= -1;
                                    var objStock = new ClsAfiStock();
                                    objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                                    objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                    if (objStock.LeerActivo())
                                    {
                                        objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                        objBien.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                        objBien.ActualizarStock(dif, false);
                                        MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                        ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                        ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                        cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                    }
                                    else
                                    {
                                        objStock.Id = objStock.ObtenerUltimoId();
                                        objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                                        objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                        objStock.CantidadDisponible = Conversions.ToInteger(TxbCantidad.Text);
                                        objStock.FechaUltimaActualizacion = DateAndTime.Now;
                                        if (objStock.Grabar())
                                        {
                                            MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                            ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                            ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                            cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                        }
                                    }
                                }
                            }
                        }
                        else
                        {
                            // Same quantity, but a location changed. The full stored quantity is
                            // moved between the old and new locations.
                            var objBien = new ClsAfiBienes();
                            // Only the destination is saved as a snapshot here. The quantity is
                            // unchanged, so cantidadMovida keeps the same value across the origin
                            // step.
                            int destinoAnterior = ubiDestino;
                            if (objAfiMovimiento.UbicacionOrigen != ubiOrigen)
                            {
                                // Example: quantity 3 with the origin moved from 1 to 2. Location
                                // 1 gets 3 back and location 2 loses 3.
                                objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                objBien.Ubicacion = ubiOrigen;
                                objBien.ActualizarStock(cantidadMovida, true);
                                objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                objBien.Ubicacion = Conversions.ToInteger(TxbUbiOrigen.Text);
                                objBien.ActualizarStock(cantidadMovida, false);
                                MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                            }

                            // The origin branch above reloads ubiDestino from the form, so the
                            // destination saved before it is used here.
                            if (objAfiMovimiento.UbicacionDestino != destinoAnterior)
                            {
                                // Example: quantity 3 with the destination moved from 7 to 8.
                                // Location 7 loses 3, and 8 gains 3 or, when it has no row, gets a
                                // new row holding 3.
                                objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                objBien.Ubicacion = destinoAnterior;
                                objBien.ActualizarStock(cantidadMovida, false);
                                var objStock = new ClsAfiStock();
                                objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                                objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                if (objStock.LeerActivo())
                                {
                                    objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                    objBien.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                    objBien.ActualizarStock(cantidadMovida, true);
                                    MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                    ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                    ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                    cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                }
                                else
                                {
                                    objStock.Id = objStock.ObtenerUltimoId();
                                    objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                                    objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                    objStock.CantidadDisponible = Conversions.ToInteger(TxbCantidad.Text);
                                    objStock.FechaUltimaActualizacion = DateAndTime.Now;
                                    if (objStock.Grabar())
                                    {
                                        MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                        ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                        ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                        cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                    }
                                }
                            }
                        }
                    }
                    else if (Conversions.ToInteger(TxbCantidad.Text) != cantidadMovida)
                    {
                        // Both locations are unchanged and only the quantity differs, so the
                        // difference is applied at both ends. Example: stored 3, new 5, origin 1,
                        // destination 8. Location 1 loses 2 and location 8 gains 2.
                        var objBien = new ClsAfiBienes();
                        int dif = Conversions.ToInteger(TxbCantidad.Text) - cantidadMovida;
                        if (dif > 0)
                        {
                            objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                            objBien.Ubicacion = Conversions.ToInteger(TxbUbiOrigen.Text);
                            objBien.ActualizarStock(dif, false);
                            var objStock = new ClsAfiStock();
                            objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                            objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                            if (objStock.LeerActivo())
                            {
                                objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                objBien.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                objBien.ActualizarStock(dif, true);
                                MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                            }
                            else
                            {
                                // Without a destination row, the new row holds the whole new
                                // quantity, while the origin was charged only dif.
                                objStock.Id = objStock.ObtenerUltimoId();
                                objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                                objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                objStock.CantidadDisponible = Conversions.ToInteger(TxbCantidad.Text);
                                objStock.FechaUltimaActualizacion = DateAndTime.Now;
                                if (objStock.Grabar())
                                {
                                    MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                    ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                    ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                    cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                }
                            }
                        }
                        else if (dif < 0)
                        {
                            // Example: stored 5, new 3 gives dif -2, which becomes 2. The origin
                            // gets 2 back and the destination loses 2.
                            dif *= -1;
                            objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                            objBien.Ubicacion = Conversions.ToInteger(TxbUbiOrigen.Text);
                            objBien.ActualizarStock(dif, true);
                            var objStock = new ClsAfiStock();
                            objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                            objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                            if (objStock.LeerActivo())
                            {
                                objBien.Id = Conversions.ToInteger(TxbIDActivo.Text);
                                objBien.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                objBien.ActualizarStock(dif, false);
                                MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                            }
                            else
                            {
                                objStock.Id = objStock.ObtenerUltimoId();
                                objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                                objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                                objStock.CantidadDisponible = Conversions.ToInteger(TxbCantidad.Text);
                                objStock.FechaUltimaActualizacion = DateAndTime.Now;
                                if (objStock.Grabar())
                                {
                                    MdlVariables.Info_Msgbox("Movimiento grabado con exito", "Información");
                                    ubiOrigen = Conversions.ToInteger(TxbUbiOrigen.Text);
                                    ubiDestino = Conversions.ToInteger(TxbUbiDestino.Text);
                                    cantidadMovida = Conversions.ToInteger(TxbCantidad.Text);
                                }
                            }
                        }
                    }
                }
                else
                {
                    // The movement row was not written, so no stock has changed at this point.
                    MdlVariables.Alerta_Msgbox("Error al grabar Movimiento", "Alerta");
                    functionReturnValue = false;
                    return functionReturnValue;
                }
            }
            catch (Exception ex)
            {
                // Any exception, including a failed ToInteger, ends here after whatever stock
                // writes had already run. It is reported, and the method returns false.
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al grabar Movimiento: " + ex.Message, "Error al grabar Movimiento");
                functionReturnValue = false;
                ProjectData.ClearProjectError();
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Checks only that the required boxes are non-empty. Numeric checks and stock checks
        /// happen in Grabar.
        /// </summary>
        private bool Validar()
        {
            bool functionReturnValue;
            try
            {
                // Checks run in screen order and stop at the first empty box. Example: with both
                // the asset and the quantity empty, only the asset message appears.
                if (Operators.CompareString(TxbIDActivo.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar un Activo", "Alerta");
                    functionReturnValue = false;
                    return functionReturnValue;
                }

                if (Operators.CompareString(TxbUbiOrigen.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar una Ubicación de Origen", "Alerta");
                    functionReturnValue = false;
                    return functionReturnValue;
                }

                if (Operators.CompareString(TxbUbiDestino.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar una Ubicación de Destino", "Alerta");
                    functionReturnValue = false;
                    return functionReturnValue;
                }

                if (Operators.CompareString(TxbCantidad.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar una Cantidad", "Alerta");
                    functionReturnValue = false;
                    return functionReturnValue;
                }

                if (Operators.CompareString(TxbResponsable.Text, "", false) == 0)
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar un Responsable", "Alerta");
                    functionReturnValue = false;
                    return functionReturnValue;
                }

                functionReturnValue = true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al validar datos: " + ex.Message, "Alerta");
                functionReturnValue = false;
                ProjectData.ClearProjectError();
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Deletes the shown movement. Stock effects are reversed first, using the values loaded by
        /// Consulta (ubiOrigen, ubiDestino, cantidadMovida), and only then is the row removed. If
        /// the delete fails, the stock changes stay in place. Does nothing when TxbID is "*" or
        /// empty. The return value is never set to true.
        /// </summary>
        private bool Eliminar()
        {
            bool functionReturnValue = default;
            try
            {
                // Example: "*" or an empty box skips the delete entirely and returns false with no
                // message.
                if (Operators.CompareString(TxbID.Text, "*", false) != 0 && Operators.CompareString(TxbID.Text, "", false) != 0)
                {
                    var objAfiMovimiento = new ClsAfiMovimientos();
                    objAfiMovimiento.Id = Conversions.ToInteger(TxbID.Text);
                    objAfiMovimiento.IdActivo = 0;
                    // This read fills UbicacionOrigen and Responsable, which are used after the
                    // delete succeeds.
                    objAfiMovimiento.Leer();
                    var objAfiBienes = new ClsAfiBienes();
                    objAfiBienes.Id = Conversions.ToInteger(TxbIDActivo.Text);
                    // Example: a loaded movement of 3 from location 1 to location 8. Location 1
                    // gets 3 back and location 8 loses 3. The cached amounts are used, so values
                    // typed into the form after loading play no part.
                    objAfiBienes.Ubicacion = ubiOrigen;
                    objAfiBienes.ActualizarStock(cantidadMovida, true);
                    objAfiBienes.Id = Conversions.ToInteger(TxbIDActivo.Text);
                    objAfiBienes.Ubicacion = ubiDestino;
                    objAfiBienes.ActualizarStock(cantidadMovida, false);
                    // Deleting a write-off, or any movement to location 999, sets the asset's
                    // state flag back to false by asset id.
                    if (movimientoBajar | Conversions.ToInteger(TxbUbiDestino.Text) == 999)
                    {
                        // A separate object carries only the asset id and Estado false into
                        // ActualizarEstado.
                        var objMovimiento = new ClsAfiMovimientos();
                        objMovimiento.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                        objMovimiento.Estado = false;
                        objMovimiento.ActualizarEstado();
                    }

                    if (objAfiMovimiento.Eliminar())
                    {
                        // Calls ActualizarDatosActivo with the UbicacionOrigen and Responsable
                        // read from the stored movement before it was deleted.
                        objAfiMovimiento.ActualizarDatosActivo(objAfiMovimiento.UbicacionOrigen, objAfiMovimiento.Responsable);
                        MdlVariables.Info_Msgbox("Movimiento Eliminado correctamente", "Información");
                        // Limpiar empties TxbID and the cached fields, so pressing Eliminar again
                        // does nothing until another movement is loaded.
                        Limpiar();
                    }
                    else
                    {
                        MdlVariables.Alerta_Msgbox("Movimiento no se pudo eliminar", "Alerta");
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MdlVariables.Alerta_Msgbox("Error al Elimiar Movimiento: " + ex.Message, "Error al Eliminar");
                ProjectData.ClearProjectError();
            }

            return functionReturnValue;
        }

        private void TxbID_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Enter is consumed and turned into Tab, so the Leave handler performs the lookup.
            if (e.KeyChar == (char)13)
            {
                // Handled stops the Enter character from reaching the box. The digit check below
                // also marks it handled, since code 13 is not a digit.
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            // Only digits, backspace and "*" are accepted. "*" is allowed so the new-record marker
            // can be typed.
            if (!char.IsDigit(e.KeyChar) & Operators.CompareString(Conversions.ToString(e.KeyChar), "*", false) != 0)
                if (e.KeyChar != (char)8)
                    e.Handled = true;
        }

        /// <summary>
        /// Same Enter-to-Tab and digit filter as the id box, but without "*". A 13-digit code
        /// passes this filter, and the Leave handler treats it as a bar code.
        /// </summary>
        private void TxbIDActivo_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)13)
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            // Only digits and backspace are accepted, so the later Conversions.ToInteger calls see
            // numeric text. Pasted text is not filtered.
            if (!char.IsDigit(e.KeyChar))
                if (e.KeyChar != (char)8)
                    e.Handled = true;
        }

        /// <summary>
        /// Digit filter for the origin id, whose Leave handler converts the text with ToInteger.
        /// </summary>
        private void TxbUbiOrigen_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)13)
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar))
                if (e.KeyChar != (char)8)
                    e.Handled = true;
        }

        /// <summary>
        /// Digit filter for the destination id. In write-off mode the box is disabled, so this
        /// handler does not run there.
        /// </summary>
        private void TxbUbiDestino_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)13)
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar))
                if (e.KeyChar != (char)8)
                    e.Handled = true;
        }

        /// <summary>
        /// The quantity accepts digits only, so a negative amount cannot be typed, although zero
        /// can.
        /// </summary>
        private void TxbCantidad_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)13)
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar))
                if (e.KeyChar != (char)8)
                    e.Handled = true;
        }

        /// <summary>
        /// Digit filter for the responsible id, which TxbResponsable_Leave converts with ToInteger.
        /// </summary>
        private void TxbResponsable_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)13)
            {
                e.Handled = true;
                SendKeys.Send("{TAB}");
            }

            if (!char.IsDigit(e.KeyChar))
                if (e.KeyChar != (char)8)
                    e.Handled = true;
        }

        /// <summary>
        /// Runs on every exit from the id box, including the Tab sent after Enter or after a
        /// lookup. An empty box or "*" switches the form to new-record mode.
        /// </summary>
        private void TxbID_Leave(object sender, EventArgs e)
        {
            Consulta();
        }

        /// <summary>
        /// A 13-character entry is looked up by CodigoBarra and then replaced with the asset's
        /// numeric id. Any other length is taken as the id itself.
        /// </summary>
        private void TxbIDActivo_Leave(object sender, EventArgs e)
        {
            // Empty text skips all checks, so leaving the asset box blank changes nothing.
            if (Operators.CompareString(TxbIDActivo.Text, "", false) != 0)
                if (TxbIDActivo.Text.Length != 13)
                {
                    var objBien = new ClsAfiBienes();
                    int idBien;
                    // TryParse covers numbers that do not fit in an int. Example: a 12-digit entry
                    // makes TryParse fail and reports "Activo no Existe" instead of throwing.
                    bool idValido = int.TryParse(TxbIDActivo.Text, out idBien);
                    objBien.Id = idBien;
                    if (!idValido || !objBien.Leer())
                    {
                        MdlVariables.Alerta_Msgbox("Activo no Existe", "Alerta");
                        TxbIDActivo.Focus();
                    }
                    else
                    {
                        // The parameters are read again at every lookup, so a change to
                        // UbiAutomatico takes effect without reopening the form.
                        parametrosCon.Leer();
                        // With UbiAutomatico equal to 1, the origin, origin stock and quantity are
                        // filled from the asset's current stock row, and the quantity defaults to
                        // all of the available stock. If no such row is found, no field changes,
                        // the asset description included.
                        if (parametrosCon.UbiAutomatico == 1)
                        {
                            var objStock = new ClsAfiStock();
                            objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                            if (objStock.LeerActivoUbi())
                            {
                                TxbUbiOrigen.Text = objStock.Ubicacion.ToString();
                                var objUbicacion = new ClsAfiUbicaciones();
                                objUbicacion.Id = Conversions.ToInteger(TxbUbiOrigen.Text);
                                objUbicacion.Leer();
                                TxbUbiOrigenDesc.Text = objUbicacion.Nombre;
                                TxbOrigenStock.Text = objStock.CantidadDisponible.ToString();
                                TxbCantidad.Text = objStock.CantidadDisponible.ToString();
                                TxbActivoDesc.Text = objBien.Nombre;
                                TxbUbiDestino.Select();
                            }
                        }
                        else
                        {
                            // With UbiAutomatico off, the origin id, name and stock are cleared,
                            // so the origin has to be entered again for this asset.
                            TxbUbiOrigen.Text = "";
                            TxbUbiOrigenDesc.Text = "";
                            TxbOrigenStock.Text = "";
                            TxbActivoDesc.Text = objBien.Nombre;
                            DtpFechaMov.Select();
                        }
                    }
                }
                else
                {
                    // A 13-character entry is searched with LeerCodBarra. When it is found, the
                    // box text is later replaced by the asset's numeric id.
                    var objBien = new ClsAfiBienes();
                    objBien.CodigoBarra = TxbIDActivo.Text;
                    if (!objBien.LeerCodBarra())
                    {
                        MdlVariables.Alerta_Msgbox("Activo no Existe", "Alerta");
                        TxbIDActivo.Focus();
                    }
                    else
                    {
                        parametrosCon.Leer();
                        if (parametrosCon.UbiAutomatico == 1)
                        {
                            var objStock = new ClsAfiStock();
                            objStock.IdActivo = objBien.Id;
                            if (objStock.LeerActivoUbi())
                            {
                                TxbUbiOrigen.Text = objStock.Ubicacion.ToString();
                                var objUbicacion = new ClsAfiUbicaciones();
                                objUbicacion.Id = Conversions.ToInteger(TxbUbiOrigen.Text);
                                objUbicacion.Leer();
                                TxbUbiOrigenDesc.Text = objUbicacion.Nombre;
                                TxbOrigenStock.Text = objStock.CantidadDisponible.ToString();
                                TxbCantidad.Text = objStock.CantidadDisponible.ToString();
                                TxbActivoDesc.Text = objBien.Nombre;
                                // The code is replaced by the numeric id only on this path or in
                                // the else below. With UbiAutomatico on and no stock row found,
                                // the 13-character code stays in the box.
                                TxbIDActivo.Text = Conversions.ToString(objBien.Id);
                                TxbUbiDestino.Select();
                            }
                        }
                        else
                        {
                            TxbIDActivo.Text = Conversions.ToString(objBien.Id);
                            TxbUbiOrigen.Text = "";
                            TxbUbiOrigenDesc.Text = "";
                            TxbOrigenStock.Text = "";
                            TxbActivoDesc.Text = objBien.Nombre;
                            DtpFechaMov.Select();
                        }
                    }
                }
        }

        /// <summary>
        /// Looks up the origin and shows its last stock for the asset. An empty asset box queries
        /// with asset 0. A missing stock row is shown as 0, which the new-record check in Grabar
        /// then rejects.
        /// </summary>
        private void TxbUbiOrigen_Leave(object sender, EventArgs e)
        {
            if (Operators.CompareString(TxbUbiOrigen.Text, "", false) != 0)
            {
                var objUbi = new ClsAfiUbicaciones();
                objUbi.Id = Conversions.ToInteger(TxbUbiOrigen.Text);
                if (!objUbi.Leer())
                {
                    MdlVariables.Alerta_Msgbox("Ubicación Origen no Existe", "Alerta");
                    TxbUbiOrigen.Focus();
                }
                else
                {
                    TxbUbiOrigenDesc.Text = objUbi.Nombre;
                    var objStock = new ClsAfiStock();
                    objStock.Ubicacion = Conversions.ToInteger(TxbUbiOrigen.Text);
                    if (string.IsNullOrEmpty(TxbIDActivo.Text))
                        objStock.IdActivo = 0;
                    else
                    {
                        objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                    }

                    int origenStock = objStock.LeerUltimoStock();
                    if (origenStock != -1)
                        TxbOrigenStock.Text = Conversions.ToString(origenStock);
                    else
                    {
                        TxbOrigenStock.Text = Conversions.ToString(0);
                    }

                    // After a valid origin, focus moves on to the destination box, following the
                    // screen order.
                    TxbUbiDestino.Focus();
                }
            }
        }

        /// <summary>
        /// Same as for the origin. The shown destination stock is the base that Grabar adds the
        /// quantity to.
        /// </summary>
        private void TxbUbiDestino_Leave(object sender, EventArgs e)
        {
            if (Operators.CompareString(TxbUbiDestino.Text, "", false) != 0)
            {
                var objUbi = new ClsAfiUbicaciones();
                objUbi.Id = Conversions.ToInteger(TxbUbiDestino.Text);
                if (!objUbi.Leer())
                {
                    MdlVariables.Alerta_Msgbox("Ubicación Destino no Existe", "Alerta");
                    TxbUbiDestino.Focus();
                }
                else
                {
                    TxbUbiDestinoDesc.Text = objUbi.Nombre;
                    var objStock = new ClsAfiStock();
                    objStock.Ubicacion = Conversions.ToInteger(TxbUbiDestino.Text);
                    if (string.IsNullOrEmpty(TxbIDActivo.Text))
                        objStock.IdActivo = 0;
                    else
                    {
                        objStock.IdActivo = Conversions.ToInteger(TxbIDActivo.Text);
                    }

                    int destinoStock = objStock.LeerUltimoStock();
                    if (destinoStock != -1)
                        TxbDestinoStock.Text = Conversions.ToString(destinoStock);
                    else
                    {
                        TxbDestinoStock.Text = Conversions.ToString(0);
                    }

                    TxbCantidad.Focus();
                }
            }
        }

        /// <summary>
        /// Checks that the responsible id exists and shows its name. An unknown id keeps the text
        /// and sends focus back to the box.
        /// </summary>
        private void TxbResponsable_Leave(object sender, EventArgs e)
        {
            if (Operators.CompareString(TxbResponsable.Text, "", false) != 0)
            {
                var objResponsables = new ClsAfiResponsables();
                objResponsables.Id = Conversions.ToInteger(TxbResponsable.Text);
                if (!objResponsables.Leer())
                {
                    MdlVariables.Alerta_Msgbox("Responsable no Existe", "Alerta");
                    TxbResponsable.Focus();
                }
                else
                {
                    TxbRespDesc.Text = objResponsables.Nombre;
                }
            }
        }

        /// <summary>
        /// F4 gives the same movement lookup as the box button. Other keys pass through unchanged.
        /// </summary>
        private void TxbID_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F4)
            {
                var obj = new ayuAfiMovimientos();
                MdlVariables.retornoInteger = 0L;
                obj.ShowDialog();
                if (MdlVariables.retornoInteger != 0L)
                {
                    TxbID.Text = MdlVariables.retornoInteger.ToString();
                    SendKeys.Send("{TAB}");
                }
            }
        }

        /// <summary>
        /// This F4 lookup does not set movimientoBaja, while the button path passes movimientoBajar
        /// to the asset lookup.
        /// </summary>
        private void TxbIDActivo_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F4)
            {
                var obj = new ayuAfiBienesMov();
                MdlVariables.retornoInteger = 0L;
                obj.ShowDialog();
                if (MdlVariables.retornoInteger != 0L)
                {
                    TxbIDActivo.Text = MdlVariables.retornoInteger.ToString();
                    SendKeys.Send("{TAB}");
                }
            }
        }

        /// <summary>
        /// This path sets movimiento like the button path does, but it does not pass the asset id
        /// to the location lookup.
        /// </summary>
        private void TxbUbiOrigen_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F4)
            {
                var obj = new ayuAfiUbicaciones();
                obj.movimiento = true;
                MdlVariables.retornoInteger = 0L;
                obj.ShowDialog();
                if (MdlVariables.retornoInteger != 0L)
                {
                    TxbUbiOrigen.Text = MdlVariables.retornoInteger.ToString();
                    SendKeys.Send("{TAB}");
                }
            }
        }

        /// <summary>
        /// Same lookup as the destination button, opened with no flags.
        /// </summary>
        private void TxbUbiDestino_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F4)
            {
                var obj = new ayuAfiUbicaciones();
                MdlVariables.retornoInteger = 0L;
                obj.ShowDialog();
                if (MdlVariables.retornoInteger != 0L)
                {
                    TxbUbiDestino.Text = MdlVariables.retornoInteger.ToString();
                    SendKeys.Send("{TAB}");
                }
            }
        }

        /// <summary>
        /// Same lookup as the responsible button. The returned id is written and the sent Tab runs
        /// TxbResponsable_Leave.
        /// </summary>
        private void TxbResponsable_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F4)
            {
                var obj = new ayuAfiResponsables();
                MdlVariables.retornoInteger = 0L;
                obj.ShowDialog();
                if (MdlVariables.retornoInteger != 0L)
                {
                    TxbResponsable.Text = MdlVariables.retornoInteger.ToString();
                    SendKeys.Send("{TAB}");
                }
            }
        }
    }
}
