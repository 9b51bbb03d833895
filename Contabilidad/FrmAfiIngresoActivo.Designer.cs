using DevComponents.Editors.DateTimeAdv;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Windows.Forms;

namespace Contabilidad
{
    public partial class FrmAfiIngresoActivo : DevComponents.DotNetBar.Office2007RibbonForm
    {

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmAfiIngresoActivo));
            this.RibbonControl2 = new DevComponents.DotNetBar.RibbonControl();
            this.Office2007StartButton2 = new DevComponents.DotNetBar.Office2007StartButton();
            this.ItemContainer5 = new DevComponents.DotNetBar.ItemContainer();
            this.ItemContainer6 = new DevComponents.DotNetBar.ItemContainer();
            this.ItemContainer7 = new DevComponents.DotNetBar.ItemContainer();
            this.BtnNuevo = new DevComponents.DotNetBar.ButtonItem();
            this.BtnLimpiar = new DevComponents.DotNetBar.ButtonItem();
            this.BtnGuardar = new DevComponents.DotNetBar.ButtonItem();
            this.BtnEliminar = new DevComponents.DotNetBar.ButtonItem();
            this.BtnDarBaja = new DevComponents.DotNetBar.ButtonItem();
            this.BtnImprimirVale = new DevComponents.DotNetBar.ButtonItem();
            this.ItemContainer8 = new DevComponents.DotNetBar.ItemContainer();
            this.ButtonItem23 = new DevComponents.DotNetBar.ButtonItem();
            this.Bar2 = new DevComponents.DotNetBar.Bar();
            this.LblEstado = new DevComponents.DotNetBar.LabelX();
            this.lblInfo = new DevComponents.DotNetBar.LabelItem();
            this.lblnombrefantasia = new DevComponents.DotNetBar.LabelItem();
            this.TabControlPanel4 = new DevComponents.DotNetBar.TabControlPanel();
            this.GroupPanel7 = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.TxbMontocyv = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX34 = new DevComponents.DotNetBar.LabelX();
            this.TxbRutcyv = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.DtpFechaVencimientocyv = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.DtpFechaDeccyv = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.LabelX33 = new DevComponents.DotNetBar.LabelX();
            this.LabelX32 = new DevComponents.DotNetBar.LabelX();
            this.TxbRutcyvDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX31 = new DevComponents.DotNetBar.LabelX();
            this.TxbDvcyv = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbDocumentocyv = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.CmbTipoDocumentocyv = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.ComboItem3 = new DevComponents.Editors.ComboItem();
            this.ComboItem4 = new DevComponents.Editors.ComboItem();
            this.ChkPermiteMovimientos = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.ChkManejaMantencion = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.LabelX25 = new DevComponents.DotNetBar.LabelX();
            this.LabelX27 = new DevComponents.DotNetBar.LabelX();
            this.LabelX30 = new DevComponents.DotNetBar.LabelX();
            this.TabItem2 = new DevComponents.DotNetBar.TabItem(this.components);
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
            this.TabControl2 = new DevComponents.DotNetBar.TabControl();
            this.TabControlPanel3 = new DevComponents.DotNetBar.TabControlPanel();
            this.GroupPanel5 = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.TxbRespDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbResponsable = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX23 = new DevComponents.DotNetBar.LabelX();
            this.LabelX29 = new DevComponents.DotNetBar.LabelX();
            this.TxbDepDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbDepartamento = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX28 = new DevComponents.DotNetBar.LabelX();
            this.TxbSucDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbSucursal = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbCuentaDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.CmbEstado = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.ComboItem1 = new DevComponents.Editors.ComboItem();
            this.ComboItem2 = new DevComponents.Editors.ComboItem();
            this.TxbCuenta = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbUbiDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbUbicacion = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX17 = new DevComponents.DotNetBar.LabelX();
            this.LabelX19 = new DevComponents.DotNetBar.LabelX();
            this.LabelX20 = new DevComponents.DotNetBar.LabelX();
            this.TabItem1 = new DevComponents.DotNetBar.TabItem(this.components);
            this.TabControlPanel2 = new DevComponents.DotNetBar.TabControlPanel();
            this.GroupPanel4 = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.TxbCantidad = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX35 = new DevComponents.DotNetBar.LabelX();
            this.TxbCodbusDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.CmbMetodoDepre = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.DepreciaciónLineal = new DevComponents.Editors.ComboItem();
            this.DepreciaciónAcelerada = new DevComponents.Editors.ComboItem();
            this.TxbVidaUtil = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbValorResidual = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbCostoCompra = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbOrdenCompra = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbCodbus = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX26 = new DevComponents.DotNetBar.LabelX();
            this.DtpFecUltimaDepre = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.LabelX24 = new DevComponents.DotNetBar.LabelX();
            this.LabelX16 = new DevComponents.DotNetBar.LabelX();
            this.DtpFechaCompra = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.LabelX10 = new DevComponents.DotNetBar.LabelX();
            this.LabelX8 = new DevComponents.DotNetBar.LabelX();
            this.LabelX15 = new DevComponents.DotNetBar.LabelX();
            this.lblVida = new DevComponents.DotNetBar.LabelX();
            this.lblValor = new DevComponents.DotNetBar.LabelX();
            this.TabItem4 = new DevComponents.DotNetBar.TabItem(this.components);
            this.GroupPanel3 = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.DtpFechaIngreso = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            this.LabelX36 = new DevComponents.DotNetBar.LabelX();
            this.ChkDeBaja = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.TxbID = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.GroupPanel1 = new DevComponents.DotNetBar.Controls.GroupPanel();
            this.TxbUninegDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbUnineg = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX21 = new DevComponents.DotNetBar.LabelX();
            this.TxbCodBarra = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX18 = new DevComponents.DotNetBar.LabelX();
            this.TxbSubGrupoDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbGrupoDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbDescripcion = new DevComponents.DotNetBar.Controls.RichTextBoxEx();
            this.TxbNombre = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.TxbSubGrupo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX6 = new DevComponents.DotNetBar.LabelX();
            this.TxbGrupo = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX7 = new DevComponents.DotNetBar.LabelX();
            this.TxbCodigoInterno = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.TxbNumeroSerie = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            ((System.ComponentModel.ISupportInitialize)this.Bar2).BeginInit();
            this.Bar2.SuspendLayout();
            this.TabControlPanel4.SuspendLayout();
            this.GroupPanel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.DtpFechaVencimientocyv).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.DtpFechaDeccyv).BeginInit();
            this.TabControlPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.TabControl2).BeginInit();
            this.TabControl2.SuspendLayout();
            this.TabControlPanel3.SuspendLayout();
            this.GroupPanel5.SuspendLayout();
            this.TabControlPanel2.SuspendLayout();
            this.GroupPanel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.DtpFecUltimaDepre).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.DtpFechaCompra).BeginInit();
            this.GroupPanel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.DtpFechaIngreso).BeginInit();
            this.GroupPanel1.SuspendLayout();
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
            this.Office2007StartButton2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Glow;
            this.Office2007StartButton2.Image = global::Contabilidad.My.Resources.Resources.activo_fijo;
            this.Office2007StartButton2.ImageFixedSize = new System.Drawing.Size(32, 32);
            this.Office2007StartButton2.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.Default;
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
            this.BtnDarBaja,
            this.BtnImprimirVale});
            this.ItemContainer7.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // BtnNuevo
            this.BtnNuevo.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.BtnNuevo.Image = ((System.Drawing.Image)(resources.GetObject("BtnNuevo.Image")));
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
            this.BtnGuardar.Image = ((System.Drawing.Image)(resources.GetObject("BtnGuardar.Image")));
            this.BtnGuardar.ImageFixedSize = new System.Drawing.Size(28, 28);
            this.BtnGuardar.Name = "BtnGuardar";
            this.BtnGuardar.SubItemsExpandWidth = 24;
            this.BtnGuardar.Text = "&Guardar";
            // BtnEliminar
            this.BtnEliminar.BeginGroup = true;
            this.BtnEliminar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.BtnEliminar.Image = ((System.Drawing.Image)(resources.GetObject("BtnEliminar.Image")));
            this.BtnEliminar.ImageFixedSize = new System.Drawing.Size(32, 32);
            this.BtnEliminar.Name = "BtnEliminar";
            this.BtnEliminar.SubItemsExpandWidth = 24;
            this.BtnEliminar.Text = "&Eliminar";
            // BtnDarBaja
            this.BtnDarBaja.BeginGroup = true;
            this.BtnDarBaja.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.BtnDarBaja.Image = global::Contabilidad.My.Resources.Resources.eliminar_producto;
            this.BtnDarBaja.ImageFixedSize = new System.Drawing.Size(32, 32);
            this.BtnDarBaja.Name = "BtnDarBaja";
            this.BtnDarBaja.SubItemsExpandWidth = 24;
            this.BtnDarBaja.Text = "&Dar Baja";
            // BtnImprimirVale
            this.BtnImprimirVale.BeginGroup = true;
            this.BtnImprimirVale.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.BtnImprimirVale.Image = global::Contabilidad.My.Resources.Resources.impresora_portatil;
            this.BtnImprimirVale.ImageFixedSize = new System.Drawing.Size(32, 32);
            this.BtnImprimirVale.Name = "BtnImprimirVale";
            this.BtnImprimirVale.SubItemsExpandWidth = 24;
            this.BtnImprimirVale.Text = "&Imprimir Etiqueta";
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
            this.ButtonItem23.Image = ((System.Drawing.Image)(resources.GetObject("ButtonItem23.Image")));
            this.ButtonItem23.Name = "ButtonItem23";
            this.ButtonItem23.SubItemsExpandWidth = 24;
            this.ButtonItem23.Text = "&Salir";
            // Bar2
            this.Bar2.AntiAlias = true;
            this.Bar2.CanAutoHide = false;
            this.Bar2.CanCustomize = false;
            this.Bar2.Controls.Add(this.LblEstado);
            this.Bar2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.Bar2.FadeEffect = true;
            this.Bar2.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.Bar2.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.lblInfo,
            this.lblnombrefantasia});
            this.Bar2.Location = new System.Drawing.Point(5, 557);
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
            // LblEstado
            this.LblEstado.AutoSize = true;
            this.LblEstado.BackColor = System.Drawing.Color.Transparent;
            this.LblEstado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LblEstado.Location = new System.Drawing.Point(8, -1);
            this.LblEstado.Name = "LblEstado";
            this.LblEstado.Size = new System.Drawing.Size(46, 18);
            this.LblEstado.TabIndex = 109;
            this.LblEstado.Text = "Estado: ";
            this.LblEstado.Visible = false;
            // lblInfo
            this.lblInfo.Name = "lblInfo";
            // lblnombrefantasia
            this.lblnombrefantasia.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far;
            this.lblnombrefantasia.Name = "lblnombrefantasia";
            this.lblnombrefantasia.Text = "LabelItem2";
            // TabControlPanel4
            this.TabControlPanel4.Controls.Add(this.GroupPanel7);
            this.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TabControlPanel4.Location = new System.Drawing.Point(0, 23);
            this.TabControlPanel4.Name = "TabControlPanel4";
            this.TabControlPanel4.Padding = new System.Windows.Forms.Padding(1);
            this.TabControlPanel4.Size = new System.Drawing.Size(584, 206);
            this.TabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(253, 253, 254);
            this.TabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(157, 188, 227);
            this.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(146, 165, 199);
            this.TabControlPanel4.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right | DevComponents.DotNetBar.eBorderSide.Bottom;
            this.TabControlPanel4.Style.GradientAngle = 90;
            this.TabControlPanel4.TabIndex = 5;
            this.TabControlPanel4.TabItem = this.TabItem2;
            // GroupPanel7
            this.GroupPanel7.CanvasColor = System.Drawing.SystemColors.Control;
            this.GroupPanel7.Controls.Add(this.TxbMontocyv);
            this.GroupPanel7.Controls.Add(this.LabelX34);
            this.GroupPanel7.Controls.Add(this.TxbRutcyv);
            this.GroupPanel7.Controls.Add(this.DtpFechaVencimientocyv);
            this.GroupPanel7.Controls.Add(this.DtpFechaDeccyv);
            this.GroupPanel7.Controls.Add(this.LabelX33);
            this.GroupPanel7.Controls.Add(this.LabelX32);
            this.GroupPanel7.Controls.Add(this.TxbRutcyvDesc);
            this.GroupPanel7.Controls.Add(this.LabelX31);
            this.GroupPanel7.Controls.Add(this.TxbDvcyv);
            this.GroupPanel7.Controls.Add(this.TxbDocumentocyv);
            this.GroupPanel7.Controls.Add(this.CmbTipoDocumentocyv);
            this.GroupPanel7.Controls.Add(this.ChkPermiteMovimientos);
            this.GroupPanel7.Controls.Add(this.ChkManejaMantencion);
            this.GroupPanel7.Controls.Add(this.LabelX25);
            this.GroupPanel7.Controls.Add(this.LabelX27);
            this.GroupPanel7.Controls.Add(this.LabelX30);
            this.GroupPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.GroupPanel7.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GroupPanel7.IsShadowEnabled = true;
            this.GroupPanel7.Location = new System.Drawing.Point(1, 1);
            this.GroupPanel7.Name = "GroupPanel7";
            this.GroupPanel7.Size = new System.Drawing.Size(582, 204);
            this.GroupPanel7.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.GroupPanel7.Style.BackColorGradientAngle = 90;
            this.GroupPanel7.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.GroupPanel7.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel7.Style.BorderBottomWidth = 1;
            this.GroupPanel7.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.GroupPanel7.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel7.Style.BorderLeftWidth = 1;
            this.GroupPanel7.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel7.Style.BorderRightWidth = 1;
            this.GroupPanel7.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel7.Style.BorderTopWidth = 1;
            this.GroupPanel7.Style.CornerDiameter = 4;
            this.GroupPanel7.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.GroupPanel7.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.GroupPanel7.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.GroupPanel7.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.GroupPanel7.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel7.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel7.TabIndex = 147;
            // TxbMontocyv
            this.TxbMontocyv.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbMontocyv.Border.PaddingBottom = 2;
            this.TxbMontocyv.Border.PaddingLeft = 4;
            this.TxbMontocyv.Border.PaddingRight = 4;
            this.TxbMontocyv.Border.PaddingTop = 2;
            this.TxbMontocyv.ButtonCustom.Image = ((System.Drawing.Image)(resources.GetObject("TxbMontocyv.ButtonCustom.Image")));
            this.TxbMontocyv.Enabled = false;
            this.TxbMontocyv.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbMontocyv.Location = new System.Drawing.Point(403, 67);
            this.TxbMontocyv.Name = "TxbMontocyv";
            this.TxbMontocyv.Size = new System.Drawing.Size(162, 18);
            this.TxbMontocyv.TabIndex = 131;
            this.TxbMontocyv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX34
            this.LabelX34.AutoSize = true;
            this.LabelX34.BackColor = System.Drawing.Color.Transparent;
            this.LabelX34.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX34.Location = new System.Drawing.Point(290, 71);
            this.LabelX34.Name = "LabelX34";
            this.LabelX34.Size = new System.Drawing.Size(92, 15);
            this.LabelX34.TabIndex = 130;
            this.LabelX34.Text = "Monto Documento";
            // TxbRutcyv
            this.TxbRutcyv.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbRutcyv.Border.PaddingBottom = 2;
            this.TxbRutcyv.Border.PaddingLeft = 4;
            this.TxbRutcyv.Border.PaddingRight = 4;
            this.TxbRutcyv.Border.PaddingTop = 2;
            this.TxbRutcyv.ButtonCustom.Image = ((System.Drawing.Image)(resources.GetObject("TxbRutcyv.ButtonCustom.Image")));
            this.TxbRutcyv.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbRutcyv.Location = new System.Drawing.Point(119, 12);
            this.TxbRutcyv.Name = "TxbRutcyv";
            this.TxbRutcyv.Size = new System.Drawing.Size(95, 18);
            this.TxbRutcyv.TabIndex = 129;
            this.TxbRutcyv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // DtpFechaVencimientocyv
            this.DtpFechaVencimientocyv.BackgroundStyle.Class = "DateTimeInputBackground";
            this.DtpFechaVencimientocyv.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaVencimientocyv.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown;
            this.DtpFechaVencimientocyv.ButtonDropDown.Visible = true;
            this.DtpFechaVencimientocyv.Enabled = false;
            this.DtpFechaVencimientocyv.IsPopupCalendarOpen = false;
            this.DtpFechaVencimientocyv.Location = new System.Drawing.Point(403, 97);
            this.DtpFechaVencimientocyv.MonthCalendar.AnnuallyMarkedDates = new DateTime[0];
            this.DtpFechaVencimientocyv.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaVencimientocyv.MonthCalendar.CalendarDimensions = new System.Drawing.Size(1, 1);
            this.DtpFechaVencimientocyv.MonthCalendar.ClearButtonVisible = true;
            this.DtpFechaVencimientocyv.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2;
            this.DtpFechaVencimientocyv.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90;
            this.DtpFechaVencimientocyv.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground;
            this.DtpFechaVencimientocyv.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.DtpFechaVencimientocyv.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder;
            this.DtpFechaVencimientocyv.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1;
            this.DtpFechaVencimientocyv.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaVencimientocyv.MonthCalendar.DisplayMonth = new DateTime(2024, 9, 1, 0, 0, 0, 0);
            this.DtpFechaVencimientocyv.MonthCalendar.FirstDayOfWeek = DayOfWeek.Monday;
            this.DtpFechaVencimientocyv.MonthCalendar.MarkedDates = new DateTime[0];
            this.DtpFechaVencimientocyv.MonthCalendar.MonthlyMarkedDates = new DateTime[0];
            this.DtpFechaVencimientocyv.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.DtpFechaVencimientocyv.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90;
            this.DtpFechaVencimientocyv.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.DtpFechaVencimientocyv.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaVencimientocyv.MonthCalendar.TodayButtonVisible = true;
            this.DtpFechaVencimientocyv.MonthCalendar.WeeklyMarkedDays = new DayOfWeek[0];
            this.DtpFechaVencimientocyv.Name = "DtpFechaVencimientocyv";
            this.DtpFechaVencimientocyv.Size = new System.Drawing.Size(162, 20);
            this.DtpFechaVencimientocyv.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.DtpFechaVencimientocyv.TabIndex = 26;
            // DtpFechaDeccyv
            this.DtpFechaDeccyv.BackgroundStyle.Class = "DateTimeInputBackground";
            this.DtpFechaDeccyv.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaDeccyv.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown;
            this.DtpFechaDeccyv.ButtonDropDown.Visible = true;
            this.DtpFechaDeccyv.Enabled = false;
            this.DtpFechaDeccyv.IsPopupCalendarOpen = false;
            this.DtpFechaDeccyv.Location = new System.Drawing.Point(118, 97);
            this.DtpFechaDeccyv.MonthCalendar.AnnuallyMarkedDates = new DateTime[0];
            this.DtpFechaDeccyv.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaDeccyv.MonthCalendar.CalendarDimensions = new System.Drawing.Size(1, 1);
            this.DtpFechaDeccyv.MonthCalendar.ClearButtonVisible = true;
            this.DtpFechaDeccyv.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2;
            this.DtpFechaDeccyv.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90;
            this.DtpFechaDeccyv.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground;
            this.DtpFechaDeccyv.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.DtpFechaDeccyv.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder;
            this.DtpFechaDeccyv.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1;
            this.DtpFechaDeccyv.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaDeccyv.MonthCalendar.DisplayMonth = new DateTime(2024, 9, 1, 0, 0, 0, 0);
            this.DtpFechaDeccyv.MonthCalendar.FirstDayOfWeek = DayOfWeek.Monday;
            this.DtpFechaDeccyv.MonthCalendar.MarkedDates = new DateTime[0];
            this.DtpFechaDeccyv.MonthCalendar.MonthlyMarkedDates = new DateTime[0];
            this.DtpFechaDeccyv.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.DtpFechaDeccyv.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90;
            this.DtpFechaDeccyv.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.DtpFechaDeccyv.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaDeccyv.MonthCalendar.TodayButtonVisible = true;
            this.DtpFechaDeccyv.MonthCalendar.WeeklyMarkedDays = new DayOfWeek[0];
            this.DtpFechaDeccyv.Name = "DtpFechaDeccyv";
            this.DtpFechaDeccyv.Size = new System.Drawing.Size(162, 20);
            this.DtpFechaDeccyv.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.DtpFechaDeccyv.TabIndex = 25;
            // LabelX33
            this.LabelX33.AutoSize = true;
            this.LabelX33.BackColor = System.Drawing.Color.Transparent;
            this.LabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX33.Location = new System.Drawing.Point(290, 102);
            this.LabelX33.Name = "LabelX33";
            this.LabelX33.Size = new System.Drawing.Size(97, 15);
            this.LabelX33.TabIndex = 128;
            this.LabelX33.Text = "Fecha Vencimiento";
            // LabelX32
            this.LabelX32.AutoSize = true;
            this.LabelX32.BackColor = System.Drawing.Color.Transparent;
            this.LabelX32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX32.Location = new System.Drawing.Point(9, 102);
            this.LabelX32.Name = "LabelX32";
            this.LabelX32.Size = new System.Drawing.Size(92, 15);
            this.LabelX32.TabIndex = 127;
            this.LabelX32.Text = "Fecha Documento";
            // TxbRutcyvDesc
            this.TxbRutcyvDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbRutcyvDesc.Border.PaddingBottom = 2;
            this.TxbRutcyvDesc.Border.PaddingLeft = 4;
            this.TxbRutcyvDesc.Border.PaddingRight = 4;
            this.TxbRutcyvDesc.Border.PaddingTop = 2;
            this.TxbRutcyvDesc.Enabled = false;
            this.TxbRutcyvDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbRutcyvDesc.Location = new System.Drawing.Point(293, 14);
            this.TxbRutcyvDesc.Name = "TxbRutcyvDesc";
            this.TxbRutcyvDesc.Size = new System.Drawing.Size(275, 18);
            this.TxbRutcyvDesc.TabIndex = 22;
            // LabelX31
            this.LabelX31.AutoSize = true;
            this.LabelX31.BackColor = System.Drawing.Color.Transparent;
            this.LabelX31.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX31.Location = new System.Drawing.Point(220, 16);
            this.LabelX31.Name = "LabelX31";
            this.LabelX31.Size = new System.Drawing.Size(6, 15);
            this.LabelX31.TabIndex = 125;
            this.LabelX31.Text = "-";
            // TxbDvcyv
            this.TxbDvcyv.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbDvcyv.Border.PaddingBottom = 2;
            this.TxbDvcyv.Border.PaddingLeft = 4;
            this.TxbDvcyv.Border.PaddingRight = 4;
            this.TxbDvcyv.Border.PaddingTop = 2;
            this.TxbDvcyv.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbDvcyv.ButtonCustom.Visible = true;
            this.TxbDvcyv.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbDvcyv.Location = new System.Drawing.Point(227, 14);
            this.TxbDvcyv.Name = "TxbDvcyv";
            this.TxbDvcyv.ReadOnly = true;
            this.TxbDvcyv.Size = new System.Drawing.Size(53, 18);
            this.TxbDvcyv.TabIndex = 21;
            this.TxbDvcyv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // TxbDocumentocyv
            this.TxbDocumentocyv.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbDocumentocyv.Border.PaddingBottom = 2;
            this.TxbDocumentocyv.Border.PaddingLeft = 4;
            this.TxbDocumentocyv.Border.PaddingRight = 4;
            this.TxbDocumentocyv.Border.PaddingTop = 2;
            this.TxbDocumentocyv.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbDocumentocyv.ButtonCustom.Visible = true;
            this.TxbDocumentocyv.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbDocumentocyv.Location = new System.Drawing.Point(119, 69);
            this.TxbDocumentocyv.Name = "TxbDocumentocyv";
            this.TxbDocumentocyv.Size = new System.Drawing.Size(95, 18);
            this.TxbDocumentocyv.TabIndex = 24;
            this.TxbDocumentocyv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // CmbTipoDocumentocyv
            this.CmbTipoDocumentocyv.DisplayMember = "Text";
            this.CmbTipoDocumentocyv.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.CmbTipoDocumentocyv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.CmbTipoDocumentocyv.FormattingEnabled = true;
            this.CmbTipoDocumentocyv.ItemHeight = 14;
            this.CmbTipoDocumentocyv.Items.AddRange(new object[] {
            this.ComboItem3,
            this.ComboItem4});
            this.CmbTipoDocumentocyv.Location = new System.Drawing.Point(118, 39);
            this.CmbTipoDocumentocyv.Name = "CmbTipoDocumentocyv";
            this.CmbTipoDocumentocyv.Size = new System.Drawing.Size(192, 20);
            this.CmbTipoDocumentocyv.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.CmbTipoDocumentocyv.TabIndex = 23;
            // ComboItem3
            this.ComboItem3.Text = "Depreciación Lineal";
            // ComboItem4
            this.ComboItem4.Text = "Depreciación Acelerada";
            // ChkPermiteMovimientos
            this.ChkPermiteMovimientos.BackColor = System.Drawing.Color.Transparent;
            this.ChkPermiteMovimientos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ChkPermiteMovimientos.Location = new System.Drawing.Point(6, 172);
            this.ChkPermiteMovimientos.Name = "ChkPermiteMovimientos";
            this.ChkPermiteMovimientos.Size = new System.Drawing.Size(131, 23);
            this.ChkPermiteMovimientos.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ChkPermiteMovimientos.TabIndex = 24;
            this.ChkPermiteMovimientos.Text = "Permite Movimientos";
            // ChkManejaMantencion
            this.ChkManejaMantencion.BackColor = System.Drawing.Color.Transparent;
            this.ChkManejaMantencion.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ChkManejaMantencion.Location = new System.Drawing.Point(6, 145);
            this.ChkManejaMantencion.Name = "ChkManejaMantencion";
            this.ChkManejaMantencion.Size = new System.Drawing.Size(141, 23);
            this.ChkManejaMantencion.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ChkManejaMantencion.TabIndex = 23;
            this.ChkManejaMantencion.Text = "Maneja Mantención";
            // LabelX25
            this.LabelX25.AutoSize = true;
            this.LabelX25.BackColor = System.Drawing.Color.Transparent;
            this.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX25.Location = new System.Drawing.Point(9, 71);
            this.LabelX25.Name = "LabelX25";
            this.LabelX25.Size = new System.Drawing.Size(80, 15);
            this.LabelX25.TabIndex = 122;
            this.LabelX25.Text = "Documento C/V";
            // LabelX27
            this.LabelX27.AutoSize = true;
            this.LabelX27.BackColor = System.Drawing.Color.Transparent;
            this.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX27.Location = new System.Drawing.Point(9, 16);
            this.LabelX27.Name = "LabelX27";
            this.LabelX27.Size = new System.Drawing.Size(41, 15);
            this.LabelX27.TabIndex = 120;
            this.LabelX27.Text = "Rut C/V";
            // LabelX30
            this.LabelX30.AutoSize = true;
            this.LabelX30.BackColor = System.Drawing.Color.Transparent;
            this.LabelX30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX30.Location = new System.Drawing.Point(8, 44);
            this.LabelX30.Name = "LabelX30";
            this.LabelX30.Size = new System.Drawing.Size(104, 15);
            this.LabelX30.TabIndex = 121;
            this.LabelX30.Text = "Tipo Documento C/V";
            // TabItem2
            this.TabItem2.AttachedControl = this.TabControlPanel4;
            this.TabItem2.Name = "TabItem2";
            this.TabItem2.Text = "Compra/Venta";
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
            this.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(194, 217, 247);
            this.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(194, 217, 247);
            this.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(172, 168, 153);
            this.TabControlPanel1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right | DevComponents.DotNetBar.eBorderSide.Bottom;
            this.TabControlPanel1.Style.GradientAngle = 90;
            this.TabControlPanel1.TabIndex = 2;
            this.TabControlPanel1.TabItem = this.TabItem3;
            this.TabControlPanel1.UseCustomStyle = true;
            // TabItem3
            this.TabItem3.AttachedControl = this.TabControlPanel1;
            this.TabItem3.Name = "TabItem3";
            this.TabItem3.Text = "Compra";
            // TabControl2
            this.TabControl2.BackColor = System.Drawing.Color.FromArgb(194, 217, 247);
            this.TabControl2.CanReorderTabs = false;
            this.TabControl2.CloseButtonPosition = DevComponents.DotNetBar.eTabCloseButtonPosition.Right;
            this.TabControl2.ColorScheme.TabBackground = System.Drawing.Color.Transparent;
            this.TabControl2.ColorScheme.TabBackground2 = System.Drawing.Color.Transparent;
            this.TabControl2.ColorScheme.TabItemBackgroundColorBlend.AddRange(new DevComponents.DotNetBar.BackgroundColorBlend[] {
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(215, 230, 249), 0F),
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(199, 220, 248), 0.45F),
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(179, 208, 245), 0.45F),
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(215, 229, 247), 1F)});
            this.TabControl2.ColorScheme.TabItemHotBackgroundColorBlend.AddRange(new DevComponents.DotNetBar.BackgroundColorBlend[] {
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(255, 253, 235), 0F),
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(255, 236, 168), 0.45F),
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(255, 218, 89), 0.45F),
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(255, 230, 141), 1F)});
            this.TabControl2.ColorScheme.TabItemSelectedBackgroundColorBlend.AddRange(new DevComponents.DotNetBar.BackgroundColorBlend[] {
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.White, 0F),
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(253, 253, 254), 0.45F),
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(253, 253, 254), 0.45F),
            new DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(253, 253, 254), 1F)});
            this.TabControl2.Controls.Add(this.TabControlPanel2);
            this.TabControl2.Controls.Add(this.TabControlPanel3);
            this.TabControl2.Controls.Add(this.TabControlPanel4);
            this.TabControl2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.TabControl2.FixedTabSize = new System.Drawing.Size(170, 20);
            this.TabControl2.Location = new System.Drawing.Point(5, 328);
            this.TabControl2.Name = "TabControl2";
            this.TabControl2.SelectedTabFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.TabControl2.SelectedTabIndex = 0;
            this.TabControl2.Size = new System.Drawing.Size(584, 229);
            this.TabControl2.Style = DevComponents.DotNetBar.eTabStripStyle.Office2010Backstage;
            this.TabControl2.TabIndex = 105;
            this.TabControl2.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox;
            this.TabControl2.Tabs.Add(this.TabItem4);
            this.TabControl2.Tabs.Add(this.TabItem1);
            this.TabControl2.Tabs.Add(this.TabItem2);
            this.TabControl2.Text = "TabControl2";
            // TabControlPanel3
            this.TabControlPanel3.Controls.Add(this.GroupPanel5);
            this.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TabControlPanel3.Location = new System.Drawing.Point(0, 23);
            this.TabControlPanel3.Name = "TabControlPanel3";
            this.TabControlPanel3.Padding = new System.Windows.Forms.Padding(1);
            this.TabControlPanel3.Size = new System.Drawing.Size(584, 206);
            this.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(253, 253, 254);
            this.TabControlPanel3.Style.BackColor2.Color = System.Drawing.Color.FromArgb(157, 188, 227);
            this.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(146, 165, 199);
            this.TabControlPanel3.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right | DevComponents.DotNetBar.eBorderSide.Bottom;
            this.TabControlPanel3.Style.GradientAngle = 90;
            this.TabControlPanel3.TabIndex = 4;
            this.TabControlPanel3.TabItem = this.TabItem1;
            // GroupPanel5
            this.GroupPanel5.CanvasColor = System.Drawing.SystemColors.Control;
            this.GroupPanel5.Controls.Add(this.TxbRespDescripcion);
            this.GroupPanel5.Controls.Add(this.TxbResponsable);
            this.GroupPanel5.Controls.Add(this.LabelX23);
            this.GroupPanel5.Controls.Add(this.LabelX29);
            this.GroupPanel5.Controls.Add(this.TxbDepDesc);
            this.GroupPanel5.Controls.Add(this.TxbDepartamento);
            this.GroupPanel5.Controls.Add(this.LabelX28);
            this.GroupPanel5.Controls.Add(this.TxbSucDesc);
            this.GroupPanel5.Controls.Add(this.TxbSucursal);
            this.GroupPanel5.Controls.Add(this.TxbCuentaDescripcion);
            this.GroupPanel5.Controls.Add(this.CmbEstado);
            this.GroupPanel5.Controls.Add(this.TxbCuenta);
            this.GroupPanel5.Controls.Add(this.TxbUbiDescripcion);
            this.GroupPanel5.Controls.Add(this.TxbUbicacion);
            this.GroupPanel5.Controls.Add(this.LabelX17);
            this.GroupPanel5.Controls.Add(this.LabelX19);
            this.GroupPanel5.Controls.Add(this.LabelX20);
            this.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.GroupPanel5.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GroupPanel5.IsShadowEnabled = true;
            this.GroupPanel5.Location = new System.Drawing.Point(1, 1);
            this.GroupPanel5.Name = "GroupPanel5";
            this.GroupPanel5.Size = new System.Drawing.Size(582, 204);
            this.GroupPanel5.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.GroupPanel5.Style.BackColorGradientAngle = 90;
            this.GroupPanel5.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.GroupPanel5.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel5.Style.BorderBottomWidth = 1;
            this.GroupPanel5.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.GroupPanel5.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel5.Style.BorderLeftWidth = 1;
            this.GroupPanel5.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel5.Style.BorderRightWidth = 1;
            this.GroupPanel5.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel5.Style.BorderTopWidth = 1;
            this.GroupPanel5.Style.CornerDiameter = 4;
            this.GroupPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.GroupPanel5.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.GroupPanel5.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.GroupPanel5.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.GroupPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel5.TabIndex = 146;
            // TxbRespDescripcion
            this.TxbRespDescripcion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbRespDescripcion.Border.PaddingBottom = 2;
            this.TxbRespDescripcion.Border.PaddingLeft = 4;
            this.TxbRespDescripcion.Border.PaddingRight = 4;
            this.TxbRespDescripcion.Border.PaddingTop = 2;
            this.TxbRespDescripcion.Enabled = false;
            this.TxbRespDescripcion.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbRespDescripcion.Location = new System.Drawing.Point(228, 78);
            this.TxbRespDescripcion.Name = "TxbRespDescripcion";
            this.TxbRespDescripcion.Size = new System.Drawing.Size(337, 18);
            this.TxbRespDescripcion.TabIndex = 176;
            // TxbResponsable
            this.TxbResponsable.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbResponsable.Border.PaddingBottom = 2;
            this.TxbResponsable.Border.PaddingLeft = 4;
            this.TxbResponsable.Border.PaddingRight = 4;
            this.TxbResponsable.Border.PaddingTop = 2;
            this.TxbResponsable.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbResponsable.ButtonCustom.Visible = true;
            this.TxbResponsable.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbResponsable.Location = new System.Drawing.Point(120, 78);
            this.TxbResponsable.Name = "TxbResponsable";
            this.TxbResponsable.Size = new System.Drawing.Size(95, 18);
            this.TxbResponsable.TabIndex = 175;
            this.TxbResponsable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX23
            this.LabelX23.AutoSize = true;
            this.LabelX23.BackColor = System.Drawing.Color.Transparent;
            this.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX23.Location = new System.Drawing.Point(5, 81);
            this.LabelX23.Name = "LabelX23";
            this.LabelX23.Size = new System.Drawing.Size(67, 15);
            this.LabelX23.TabIndex = 177;
            this.LabelX23.Text = "Responsable";
            // LabelX29
            this.LabelX29.AutoSize = true;
            this.LabelX29.BackColor = System.Drawing.Color.Transparent;
            this.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX29.Location = new System.Drawing.Point(5, 145);
            this.LabelX29.Name = "LabelX29";
            this.LabelX29.Size = new System.Drawing.Size(72, 15);
            this.LabelX29.TabIndex = 174;
            this.LabelX29.Text = "Departamento";
            // TxbDepDesc
            this.TxbDepDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbDepDesc.Border.PaddingBottom = 2;
            this.TxbDepDesc.Border.PaddingLeft = 4;
            this.TxbDepDesc.Border.PaddingRight = 4;
            this.TxbDepDesc.Border.PaddingTop = 2;
            this.TxbDepDesc.Enabled = false;
            this.TxbDepDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbDepDesc.Location = new System.Drawing.Point(228, 142);
            this.TxbDepDesc.Name = "TxbDepDesc";
            this.TxbDepDesc.Size = new System.Drawing.Size(337, 18);
            this.TxbDepDesc.TabIndex = 27;
            // TxbDepartamento
            this.TxbDepartamento.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbDepartamento.Border.PaddingBottom = 2;
            this.TxbDepartamento.Border.PaddingLeft = 4;
            this.TxbDepartamento.Border.PaddingRight = 4;
            this.TxbDepartamento.Border.PaddingTop = 2;
            this.TxbDepartamento.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbDepartamento.ButtonCustom.Visible = true;
            this.TxbDepartamento.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbDepartamento.Location = new System.Drawing.Point(120, 142);
            this.TxbDepartamento.Name = "TxbDepartamento";
            this.TxbDepartamento.Size = new System.Drawing.Size(95, 18);
            this.TxbDepartamento.TabIndex = 26;
            this.TxbDepartamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX28
            this.LabelX28.AutoSize = true;
            this.LabelX28.BackColor = System.Drawing.Color.Transparent;
            this.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX28.Location = new System.Drawing.Point(5, 50);
            this.LabelX28.Name = "LabelX28";
            this.LabelX28.Size = new System.Drawing.Size(45, 15);
            this.LabelX28.TabIndex = 171;
            this.LabelX28.Text = "Sucursal";
            // TxbSucDesc
            this.TxbSucDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbSucDesc.Border.PaddingBottom = 2;
            this.TxbSucDesc.Border.PaddingLeft = 4;
            this.TxbSucDesc.Border.PaddingRight = 4;
            this.TxbSucDesc.Border.PaddingTop = 2;
            this.TxbSucDesc.Enabled = false;
            this.TxbSucDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbSucDesc.Location = new System.Drawing.Point(228, 44);
            this.TxbSucDesc.Name = "TxbSucDesc";
            this.TxbSucDesc.Size = new System.Drawing.Size(337, 18);
            this.TxbSucDesc.TabIndex = 25;
            // TxbSucursal
            this.TxbSucursal.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbSucursal.Border.PaddingBottom = 2;
            this.TxbSucursal.Border.PaddingLeft = 4;
            this.TxbSucursal.Border.PaddingRight = 4;
            this.TxbSucursal.Border.PaddingTop = 2;
            this.TxbSucursal.Enabled = false;
            this.TxbSucursal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbSucursal.Location = new System.Drawing.Point(118, 44);
            this.TxbSucursal.Name = "TxbSucursal";
            this.TxbSucursal.Size = new System.Drawing.Size(95, 18);
            this.TxbSucursal.TabIndex = 24;
            this.TxbSucursal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // TxbCuentaDescripcion
            this.TxbCuentaDescripcion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbCuentaDescripcion.Border.PaddingBottom = 2;
            this.TxbCuentaDescripcion.Border.PaddingLeft = 4;
            this.TxbCuentaDescripcion.Border.PaddingRight = 4;
            this.TxbCuentaDescripcion.Border.PaddingTop = 2;
            this.TxbCuentaDescripcion.Enabled = false;
            this.TxbCuentaDescripcion.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbCuentaDescripcion.Location = new System.Drawing.Point(228, 108);
            this.TxbCuentaDescripcion.Name = "TxbCuentaDescripcion";
            this.TxbCuentaDescripcion.Size = new System.Drawing.Size(337, 18);
            this.TxbCuentaDescripcion.TabIndex = 31;
            // CmbEstado
            this.CmbEstado.DisplayMember = "Text";
            this.CmbEstado.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.CmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.CmbEstado.FormattingEnabled = true;
            this.CmbEstado.ItemHeight = 14;
            this.CmbEstado.Items.AddRange(new object[] {
            this.ComboItem1,
            this.ComboItem2});
            this.CmbEstado.Location = new System.Drawing.Point(119, 169);
            this.CmbEstado.Name = "CmbEstado";
            this.CmbEstado.Size = new System.Drawing.Size(162, 20);
            this.CmbEstado.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.CmbEstado.TabIndex = 32;
            // ComboItem1
            this.ComboItem1.Text = "Depreciación Lineal";
            // ComboItem2
            this.ComboItem2.Text = "Depreciación Acelerada";
            // TxbCuenta
            this.TxbCuenta.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbCuenta.Border.PaddingBottom = 2;
            this.TxbCuenta.Border.PaddingLeft = 4;
            this.TxbCuenta.Border.PaddingRight = 4;
            this.TxbCuenta.Border.PaddingTop = 2;
            this.TxbCuenta.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbCuenta.ButtonCustom.Visible = true;
            this.TxbCuenta.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbCuenta.Location = new System.Drawing.Point(120, 108);
            this.TxbCuenta.Name = "TxbCuenta";
            this.TxbCuenta.Size = new System.Drawing.Size(95, 18);
            this.TxbCuenta.TabIndex = 30;
            this.TxbCuenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // TxbUbiDescripcion
            this.TxbUbiDescripcion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbUbiDescripcion.Border.PaddingBottom = 2;
            this.TxbUbiDescripcion.Border.PaddingLeft = 4;
            this.TxbUbiDescripcion.Border.PaddingRight = 4;
            this.TxbUbiDescripcion.Border.PaddingTop = 2;
            this.TxbUbiDescripcion.Enabled = false;
            this.TxbUbiDescripcion.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbUbiDescripcion.Location = new System.Drawing.Point(228, 11);
            this.TxbUbiDescripcion.Name = "TxbUbiDescripcion";
            this.TxbUbiDescripcion.Size = new System.Drawing.Size(337, 18);
            this.TxbUbiDescripcion.TabIndex = 23;
            // TxbUbicacion
            this.TxbUbicacion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbUbicacion.Border.PaddingBottom = 2;
            this.TxbUbicacion.Border.PaddingLeft = 4;
            this.TxbUbicacion.Border.PaddingRight = 4;
            this.TxbUbicacion.Border.PaddingTop = 2;
            this.TxbUbicacion.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbUbicacion.ButtonCustom.Visible = true;
            this.TxbUbicacion.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbUbicacion.Location = new System.Drawing.Point(119, 11);
            this.TxbUbicacion.Name = "TxbUbicacion";
            this.TxbUbicacion.Size = new System.Drawing.Size(96, 18);
            this.TxbUbicacion.TabIndex = 22;
            this.TxbUbicacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX17
            this.LabelX17.AutoSize = true;
            this.LabelX17.BackColor = System.Drawing.Color.Transparent;
            this.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX17.Location = new System.Drawing.Point(6, 111);
            this.LabelX17.Name = "LabelX17";
            this.LabelX17.Size = new System.Drawing.Size(85, 15);
            this.LabelX17.TabIndex = 118;
            this.LabelX17.Text = "Cuenta Contable";
            // LabelX19
            this.LabelX19.AutoSize = true;
            this.LabelX19.BackColor = System.Drawing.Color.Transparent;
            this.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX19.Location = new System.Drawing.Point(6, 18);
            this.LabelX19.Name = "LabelX19";
            this.LabelX19.Size = new System.Drawing.Size(51, 15);
            this.LabelX19.TabIndex = 116;
            this.LabelX19.Text = "Ubicación";
            // LabelX20
            this.LabelX20.AutoSize = true;
            this.LabelX20.BackColor = System.Drawing.Color.Transparent;
            this.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX20.Location = new System.Drawing.Point(5, 174);
            this.LabelX20.Name = "LabelX20";
            this.LabelX20.Size = new System.Drawing.Size(37, 15);
            this.LabelX20.TabIndex = 119;
            this.LabelX20.Text = "Estado";
            // TabItem1
            this.TabItem1.AttachedControl = this.TabControlPanel3;
            this.TabItem1.Name = "TabItem1";
            this.TabItem1.Text = "Detalles";
            // TabControlPanel2
            this.TabControlPanel2.Controls.Add(this.GroupPanel4);
            this.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TabControlPanel2.Location = new System.Drawing.Point(0, 23);
            this.TabControlPanel2.Name = "TabControlPanel2";
            this.TabControlPanel2.Padding = new System.Windows.Forms.Padding(1);
            this.TabControlPanel2.Size = new System.Drawing.Size(584, 206);
            this.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(253, 253, 254);
            this.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(157, 188, 227);
            this.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(146, 165, 199);
            this.TabControlPanel2.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right | DevComponents.DotNetBar.eBorderSide.Bottom;
            this.TabControlPanel2.Style.GradientAngle = 90;
            this.TabControlPanel2.TabIndex = 3;
            this.TabControlPanel2.TabItem = this.TabItem4;
            // GroupPanel4
            this.GroupPanel4.CanvasColor = System.Drawing.SystemColors.Control;
            this.GroupPanel4.Controls.Add(this.TxbCantidad);
            this.GroupPanel4.Controls.Add(this.LabelX35);
            this.GroupPanel4.Controls.Add(this.TxbCodbusDesc);
            this.GroupPanel4.Controls.Add(this.CmbMetodoDepre);
            this.GroupPanel4.Controls.Add(this.TxbVidaUtil);
            this.GroupPanel4.Controls.Add(this.TxbValorResidual);
            this.GroupPanel4.Controls.Add(this.TxbCostoCompra);
            this.GroupPanel4.Controls.Add(this.TxbOrdenCompra);
            this.GroupPanel4.Controls.Add(this.TxbCodbus);
            this.GroupPanel4.Controls.Add(this.LabelX26);
            this.GroupPanel4.Controls.Add(this.DtpFecUltimaDepre);
            this.GroupPanel4.Controls.Add(this.LabelX24);
            this.GroupPanel4.Controls.Add(this.LabelX16);
            this.GroupPanel4.Controls.Add(this.DtpFechaCompra);
            this.GroupPanel4.Controls.Add(this.LabelX10);
            this.GroupPanel4.Controls.Add(this.LabelX8);
            this.GroupPanel4.Controls.Add(this.LabelX15);
            this.GroupPanel4.Controls.Add(this.lblVida);
            this.GroupPanel4.Controls.Add(this.lblValor);
            this.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.GroupPanel4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GroupPanel4.IsShadowEnabled = true;
            this.GroupPanel4.Location = new System.Drawing.Point(1, 1);
            this.GroupPanel4.Name = "GroupPanel4";
            this.GroupPanel4.Size = new System.Drawing.Size(582, 204);
            this.GroupPanel4.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.GroupPanel4.Style.BackColorGradientAngle = 90;
            this.GroupPanel4.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.GroupPanel4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel4.Style.BorderBottomWidth = 1;
            this.GroupPanel4.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.GroupPanel4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel4.Style.BorderLeftWidth = 1;
            this.GroupPanel4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel4.Style.BorderRightWidth = 1;
            this.GroupPanel4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.GroupPanel4.Style.BorderTopWidth = 1;
            this.GroupPanel4.Style.CornerDiameter = 4;
            this.GroupPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            this.GroupPanel4.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.GroupPanel4.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.GroupPanel4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            this.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.GroupPanel4.TabIndex = 145;
            // TxbCantidad
            this.TxbCantidad.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbCantidad.Border.PaddingBottom = 2;
            this.TxbCantidad.Border.PaddingLeft = 4;
            this.TxbCantidad.Border.PaddingRight = 4;
            this.TxbCantidad.Border.PaddingTop = 2;
            this.TxbCantidad.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbCantidad.Location = new System.Drawing.Point(411, 48);
            this.TxbCantidad.Name = "TxbCantidad";
            this.TxbCantidad.Size = new System.Drawing.Size(154, 18);
            this.TxbCantidad.TabIndex = 16;
            this.TxbCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX35
            this.LabelX35.AutoSize = true;
            this.LabelX35.BackColor = System.Drawing.Color.Transparent;
            this.LabelX35.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX35.Location = new System.Drawing.Point(304, 50);
            this.LabelX35.Name = "LabelX35";
            this.LabelX35.Size = new System.Drawing.Size(47, 15);
            this.LabelX35.TabIndex = 116;
            this.LabelX35.Text = "Cantidad";
            // TxbCodbusDesc
            this.TxbCodbusDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbCodbusDesc.Border.PaddingBottom = 2;
            this.TxbCodbusDesc.Border.PaddingLeft = 4;
            this.TxbCodbusDesc.Border.PaddingRight = 4;
            this.TxbCodbusDesc.Border.PaddingTop = 2;
            this.TxbCodbusDesc.Enabled = false;
            this.TxbCodbusDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbCodbusDesc.Location = new System.Drawing.Point(228, 86);
            this.TxbCodbusDesc.Name = "TxbCodbusDesc";
            this.TxbCodbusDesc.Size = new System.Drawing.Size(337, 18);
            this.TxbCodbusDesc.TabIndex = 18;
            // CmbMetodoDepre
            this.CmbMetodoDepre.DisplayMember = "Text";
            this.CmbMetodoDepre.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.CmbMetodoDepre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.CmbMetodoDepre.FormattingEnabled = true;
            this.CmbMetodoDepre.ItemHeight = 14;
            this.CmbMetodoDepre.Items.AddRange(new object[] {
            this.DepreciaciónLineal,
            this.DepreciaciónAcelerada});
            this.CmbMetodoDepre.Location = new System.Drawing.Point(118, 127);
            this.CmbMetodoDepre.Name = "CmbMetodoDepre";
            this.CmbMetodoDepre.Size = new System.Drawing.Size(162, 20);
            this.CmbMetodoDepre.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.CmbMetodoDepre.TabIndex = 19;
            // DepreciaciónLineal
            this.DepreciaciónLineal.Text = "Depreciación Lineal";
            // DepreciaciónAcelerada
            this.DepreciaciónAcelerada.Text = "Depreciación Acelerada";
            // TxbVidaUtil
            this.TxbVidaUtil.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbVidaUtil.Border.PaddingBottom = 2;
            this.TxbVidaUtil.Border.PaddingLeft = 4;
            this.TxbVidaUtil.Border.PaddingRight = 4;
            this.TxbVidaUtil.Border.PaddingTop = 2;
            this.TxbVidaUtil.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbVidaUtil.Location = new System.Drawing.Point(119, 169);
            this.TxbVidaUtil.Name = "TxbVidaUtil";
            this.TxbVidaUtil.Size = new System.Drawing.Size(136, 18);
            this.TxbVidaUtil.TabIndex = 21;
            this.TxbVidaUtil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // TxbValorResidual
            this.TxbValorResidual.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbValorResidual.Border.PaddingBottom = 2;
            this.TxbValorResidual.Border.PaddingLeft = 4;
            this.TxbValorResidual.Border.PaddingRight = 4;
            this.TxbValorResidual.Border.PaddingTop = 2;
            this.TxbValorResidual.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbValorResidual.Location = new System.Drawing.Point(411, 127);
            this.TxbValorResidual.Name = "TxbValorResidual";
            this.TxbValorResidual.Size = new System.Drawing.Size(154, 18);
            this.TxbValorResidual.TabIndex = 20;
            this.TxbValorResidual.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // TxbCostoCompra
            this.TxbCostoCompra.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbCostoCompra.Border.PaddingBottom = 2;
            this.TxbCostoCompra.Border.PaddingLeft = 4;
            this.TxbCostoCompra.Border.PaddingRight = 4;
            this.TxbCostoCompra.Border.PaddingTop = 2;
            this.TxbCostoCompra.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbCostoCompra.Location = new System.Drawing.Point(118, 47);
            this.TxbCostoCompra.Name = "TxbCostoCompra";
            this.TxbCostoCompra.Size = new System.Drawing.Size(137, 18);
            this.TxbCostoCompra.TabIndex = 15;
            this.TxbCostoCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // TxbOrdenCompra
            this.TxbOrdenCompra.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbOrdenCompra.Border.PaddingBottom = 2;
            this.TxbOrdenCompra.Border.PaddingLeft = 4;
            this.TxbOrdenCompra.Border.PaddingRight = 4;
            this.TxbOrdenCompra.Border.PaddingTop = 2;
            this.TxbOrdenCompra.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbOrdenCompra.Location = new System.Drawing.Point(118, 11);
            this.TxbOrdenCompra.Name = "TxbOrdenCompra";
            this.TxbOrdenCompra.Size = new System.Drawing.Size(137, 18);
            this.TxbOrdenCompra.TabIndex = 13;
            this.TxbOrdenCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // TxbCodbus
            this.TxbCodbus.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbCodbus.Border.PaddingBottom = 2;
            this.TxbCodbus.Border.PaddingLeft = 4;
            this.TxbCodbus.Border.PaddingRight = 4;
            this.TxbCodbus.Border.PaddingTop = 2;
            this.TxbCodbus.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbCodbus.ButtonCustom.Visible = true;
            this.TxbCodbus.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbCodbus.Location = new System.Drawing.Point(118, 84);
            this.TxbCodbus.Name = "TxbCodbus";
            this.TxbCodbus.Size = new System.Drawing.Size(96, 18);
            this.TxbCodbus.TabIndex = 17;
            this.TxbCodbus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX26
            this.LabelX26.AutoSize = true;
            this.LabelX26.BackColor = System.Drawing.Color.Transparent;
            this.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX26.Location = new System.Drawing.Point(6, 88);
            this.LabelX26.Name = "LabelX26";
            this.LabelX26.Size = new System.Drawing.Size(78, 15);
            this.LabelX26.TabIndex = 111;
            this.LabelX26.Text = "Cod. Busqueda";
            // DtpFecUltimaDepre
            this.DtpFecUltimaDepre.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFecUltimaDepre.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown;
            this.DtpFecUltimaDepre.ButtonDropDown.Visible = true;
            this.DtpFecUltimaDepre.IsPopupCalendarOpen = false;
            this.DtpFecUltimaDepre.Location = new System.Drawing.Point(411, 169);
            this.DtpFecUltimaDepre.MonthCalendar.AnnuallyMarkedDates = new DateTime[0];
            this.DtpFecUltimaDepre.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFecUltimaDepre.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFecUltimaDepre.MonthCalendar.DisplayMonth = new DateTime(2024, 9, 1, 0, 0, 0, 0);
            this.DtpFecUltimaDepre.MonthCalendar.MarkedDates = new DateTime[0];
            this.DtpFecUltimaDepre.MonthCalendar.MonthlyMarkedDates = new DateTime[0];
            this.DtpFecUltimaDepre.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFecUltimaDepre.MonthCalendar.WeeklyMarkedDays = new DayOfWeek[0];
            this.DtpFecUltimaDepre.Name = "DtpFecUltimaDepre";
            this.DtpFecUltimaDepre.Size = new System.Drawing.Size(154, 20);
            this.DtpFecUltimaDepre.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.DtpFecUltimaDepre.TabIndex = 22;
            // LabelX24
            this.LabelX24.AutoSize = true;
            this.LabelX24.BackColor = System.Drawing.Color.Transparent;
            this.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX24.Location = new System.Drawing.Point(304, 171);
            this.LabelX24.Name = "LabelX24";
            this.LabelX24.Size = new System.Drawing.Size(101, 15);
            this.LabelX24.TabIndex = 114;
            this.LabelX24.Text = "Última Depreciación";
            // LabelX16
            this.LabelX16.AutoSize = true;
            this.LabelX16.BackColor = System.Drawing.Color.Transparent;
            this.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX16.Location = new System.Drawing.Point(304, 132);
            this.LabelX16.Name = "LabelX16";
            this.LabelX16.Size = new System.Drawing.Size(74, 15);
            this.LabelX16.TabIndex = 112;
            this.LabelX16.Text = "Valor Residual";
            // DtpFechaCompra
            this.DtpFechaCompra.BackgroundStyle.Class = "DateTimeInputBackground";
            this.DtpFechaCompra.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaCompra.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown;
            this.DtpFechaCompra.ButtonDropDown.Visible = true;
            this.DtpFechaCompra.IsPopupCalendarOpen = false;
            this.DtpFechaCompra.Location = new System.Drawing.Point(411, 11);
            this.DtpFechaCompra.MonthCalendar.AnnuallyMarkedDates = new DateTime[0];
            this.DtpFechaCompra.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaCompra.MonthCalendar.CalendarDimensions = new System.Drawing.Size(1, 1);
            this.DtpFechaCompra.MonthCalendar.ClearButtonVisible = true;
            this.DtpFechaCompra.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2;
            this.DtpFechaCompra.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90;
            this.DtpFechaCompra.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground;
            this.DtpFechaCompra.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.DtpFechaCompra.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder;
            this.DtpFechaCompra.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1;
            this.DtpFechaCompra.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaCompra.MonthCalendar.DisplayMonth = new DateTime(2024, 9, 1, 0, 0, 0, 0);
            this.DtpFechaCompra.MonthCalendar.FirstDayOfWeek = DayOfWeek.Monday;
            this.DtpFechaCompra.MonthCalendar.MarkedDates = new DateTime[0];
            this.DtpFechaCompra.MonthCalendar.MonthlyMarkedDates = new DateTime[0];
            this.DtpFechaCompra.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.DtpFechaCompra.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90;
            this.DtpFechaCompra.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.DtpFechaCompra.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaCompra.MonthCalendar.TodayButtonVisible = true;
            this.DtpFechaCompra.MonthCalendar.WeeklyMarkedDays = new DayOfWeek[0];
            this.DtpFechaCompra.Name = "DtpFechaCompra";
            this.DtpFechaCompra.Size = new System.Drawing.Size(154, 20);
            this.DtpFechaCompra.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.DtpFechaCompra.TabIndex = 14;
            // LabelX10
            this.LabelX10.AutoSize = true;
            this.LabelX10.BackColor = System.Drawing.Color.Transparent;
            this.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX10.Location = new System.Drawing.Point(304, 13);
            this.LabelX10.Name = "LabelX10";
            this.LabelX10.Size = new System.Drawing.Size(75, 15);
            this.LabelX10.TabIndex = 109;
            this.LabelX10.Text = "Fecha Compra";
            // LabelX8
            this.LabelX8.AutoSize = true;
            this.LabelX8.BackColor = System.Drawing.Color.Transparent;
            this.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX8.Location = new System.Drawing.Point(6, 13);
            this.LabelX8.Name = "LabelX8";
            this.LabelX8.Size = new System.Drawing.Size(75, 15);
            this.LabelX8.TabIndex = 108;
            this.LabelX8.Text = "Orden Compra";
            // LabelX15
            this.LabelX15.AutoSize = true;
            this.LabelX15.BackColor = System.Drawing.Color.Transparent;
            this.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX15.Location = new System.Drawing.Point(6, 129);
            this.LabelX15.Name = "LabelX15";
            this.LabelX15.Size = new System.Drawing.Size(106, 15);
            this.LabelX15.TabIndex = 113;
            this.LabelX15.Text = "Metodo Depreciación";
            // lblVida
            this.lblVida.AutoSize = true;
            this.lblVida.BackColor = System.Drawing.Color.Transparent;
            this.lblVida.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblVida.Location = new System.Drawing.Point(6, 171);
            this.lblVida.Name = "lblVida";
            this.lblVida.Size = new System.Drawing.Size(79, 15);
            this.lblVida.TabIndex = 115;
            this.lblVida.Text = "Vida Útil (Años)";
            // lblValor
            this.lblValor.AutoSize = true;
            this.lblValor.BackColor = System.Drawing.Color.Transparent;
            this.lblValor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblValor.Location = new System.Drawing.Point(6, 49);
            this.lblValor.Name = "lblValor";
            this.lblValor.Size = new System.Drawing.Size(70, 15);
            this.lblValor.TabIndex = 110;
            this.lblValor.Text = "Valor Compra";
            // TabItem4
            this.TabItem4.AttachedControl = this.TabControlPanel2;
            this.TabItem4.Name = "TabItem4";
            this.TabItem4.Text = "Datos Compra";
            // GroupPanel3
            this.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control;
            this.GroupPanel3.Controls.Add(this.DtpFechaIngreso);
            this.GroupPanel3.Controls.Add(this.LabelX36);
            this.GroupPanel3.Controls.Add(this.ChkDeBaja);
            this.GroupPanel3.Controls.Add(this.LabelX1);
            this.GroupPanel3.Controls.Add(this.TxbID);
            this.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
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
            // DtpFechaIngreso
            this.DtpFechaIngreso.BackgroundStyle.Class = "DateTimeInputBackground";
            this.DtpFechaIngreso.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaIngreso.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown;
            this.DtpFechaIngreso.ButtonDropDown.Visible = true;
            this.DtpFechaIngreso.IsPopupCalendarOpen = false;
            this.DtpFechaIngreso.Location = new System.Drawing.Point(370, 5);
            this.DtpFechaIngreso.MonthCalendar.AnnuallyMarkedDates = new DateTime[0];
            this.DtpFechaIngreso.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaIngreso.MonthCalendar.CalendarDimensions = new System.Drawing.Size(1, 1);
            this.DtpFechaIngreso.MonthCalendar.ClearButtonVisible = true;
            this.DtpFechaIngreso.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2;
            this.DtpFechaIngreso.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90;
            this.DtpFechaIngreso.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground;
            this.DtpFechaIngreso.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.DtpFechaIngreso.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder;
            this.DtpFechaIngreso.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1;
            this.DtpFechaIngreso.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaIngreso.MonthCalendar.DisplayMonth = new DateTime(2024, 9, 1, 0, 0, 0, 0);
            this.DtpFechaIngreso.MonthCalendar.FirstDayOfWeek = DayOfWeek.Monday;
            this.DtpFechaIngreso.MonthCalendar.MarkedDates = new DateTime[0];
            this.DtpFechaIngreso.MonthCalendar.MonthlyMarkedDates = new DateTime[0];
            this.DtpFechaIngreso.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.DtpFechaIngreso.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90;
            this.DtpFechaIngreso.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.DtpFechaIngreso.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.DtpFechaIngreso.MonthCalendar.TodayButtonVisible = true;
            this.DtpFechaIngreso.MonthCalendar.WeeklyMarkedDays = new DayOfWeek[0];
            this.DtpFechaIngreso.Name = "DtpFechaIngreso";
            this.DtpFechaIngreso.Size = new System.Drawing.Size(126, 20);
            this.DtpFechaIngreso.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.DtpFechaIngreso.TabIndex = 110;
            // LabelX36
            this.LabelX36.AutoSize = true;
            this.LabelX36.BackColor = System.Drawing.Color.Transparent;
            this.LabelX36.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX36.Location = new System.Drawing.Point(291, 9);
            this.LabelX36.Name = "LabelX36";
            this.LabelX36.Size = new System.Drawing.Size(73, 15);
            this.LabelX36.TabIndex = 111;
            this.LabelX36.Text = "Fecha Ingreso";
            // ChkDeBaja
            this.ChkDeBaja.BackColor = System.Drawing.Color.Transparent;
            this.ChkDeBaja.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ChkDeBaja.Enabled = false;
            this.ChkDeBaja.Location = new System.Drawing.Point(503, 3);
            this.ChkDeBaja.Name = "ChkDeBaja";
            this.ChkDeBaja.Size = new System.Drawing.Size(66, 23);
            this.ChkDeBaja.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ChkDeBaja.TabIndex = 102;
            this.ChkDeBaja.Text = "De Baja";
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
            // GroupPanel1
            this.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control;
            this.GroupPanel1.Controls.Add(this.TxbUninegDesc);
            this.GroupPanel1.Controls.Add(this.TxbUnineg);
            this.GroupPanel1.Controls.Add(this.LabelX21);
            this.GroupPanel1.Controls.Add(this.TxbCodBarra);
            this.GroupPanel1.Controls.Add(this.LabelX18);
            this.GroupPanel1.Controls.Add(this.TxbSubGrupoDesc);
            this.GroupPanel1.Controls.Add(this.TxbGrupoDesc);
            this.GroupPanel1.Controls.Add(this.TxbDescripcion);
            this.GroupPanel1.Controls.Add(this.TxbNombre);
            this.GroupPanel1.Controls.Add(this.TxbSubGrupo);
            this.GroupPanel1.Controls.Add(this.LabelX6);
            this.GroupPanel1.Controls.Add(this.TxbGrupo);
            this.GroupPanel1.Controls.Add(this.LabelX7);
            this.GroupPanel1.Controls.Add(this.TxbCodigoInterno);
            this.GroupPanel1.Controls.Add(this.LabelX5);
            this.GroupPanel1.Controls.Add(this.TxbNumeroSerie);
            this.GroupPanel1.Controls.Add(this.LabelX4);
            this.GroupPanel1.Controls.Add(this.LabelX3);
            this.GroupPanel1.Controls.Add(this.LabelX2);
            this.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.GroupPanel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.GroupPanel1.Location = new System.Drawing.Point(5, 86);
            this.GroupPanel1.Name = "GroupPanel1";
            this.GroupPanel1.Size = new System.Drawing.Size(584, 247);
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
            // TxbUninegDesc
            this.TxbUninegDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbUninegDesc.Border.PaddingBottom = 2;
            this.TxbUninegDesc.Border.PaddingLeft = 4;
            this.TxbUninegDesc.Border.PaddingRight = 4;
            this.TxbUninegDesc.Border.PaddingTop = 2;
            this.TxbUninegDesc.Enabled = false;
            this.TxbUninegDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbUninegDesc.Location = new System.Drawing.Point(229, 147);
            this.TxbUninegDesc.Name = "TxbUninegDesc";
            this.TxbUninegDesc.Size = new System.Drawing.Size(337, 18);
            this.TxbUninegDesc.TabIndex = 11;
            // TxbUnineg
            this.TxbUnineg.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbUnineg.Border.PaddingBottom = 2;
            this.TxbUnineg.Border.PaddingLeft = 4;
            this.TxbUnineg.Border.PaddingRight = 4;
            this.TxbUnineg.Border.PaddingTop = 2;
            this.TxbUnineg.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbUnineg.ButtonCustom.Visible = true;
            this.TxbUnineg.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbUnineg.Location = new System.Drawing.Point(93, 147);
            this.TxbUnineg.Name = "TxbUnineg";
            this.TxbUnineg.Size = new System.Drawing.Size(122, 18);
            this.TxbUnineg.TabIndex = 10;
            this.TxbUnineg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX21
            this.LabelX21.AutoSize = true;
            this.LabelX21.BackColor = System.Drawing.Color.Transparent;
            this.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX21.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX21.Location = new System.Drawing.Point(6, 150);
            this.LabelX21.Name = "LabelX21";
            this.LabelX21.Size = new System.Drawing.Size(68, 16);
            this.LabelX21.TabIndex = 171;
            this.LabelX21.Text = "U. Negocios";
            // TxbCodBarra
            this.TxbCodBarra.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbCodBarra.Border.PaddingBottom = 2;
            this.TxbCodBarra.Border.PaddingLeft = 4;
            this.TxbCodBarra.Border.PaddingRight = 4;
            this.TxbCodBarra.Border.PaddingTop = 2;
            this.TxbCodBarra.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbCodBarra.Location = new System.Drawing.Point(370, 48);
            this.TxbCodBarra.Margin = new System.Windows.Forms.Padding(5);
            this.TxbCodBarra.Name = "TxbCodBarra";
            this.TxbCodBarra.Size = new System.Drawing.Size(196, 18);
            this.TxbCodBarra.TabIndex = 5;
            this.TxbCodBarra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX18
            this.LabelX18.AutoSize = true;
            this.LabelX18.BackColor = System.Drawing.Color.Transparent;
            this.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX18.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX18.Location = new System.Drawing.Point(291, 48);
            this.LabelX18.Name = "LabelX18";
            this.LabelX18.Size = new System.Drawing.Size(73, 16);
            this.LabelX18.TabIndex = 169;
            this.LabelX18.Text = "Código Barra";
            // TxbSubGrupoDesc
            this.TxbSubGrupoDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbSubGrupoDesc.Border.PaddingBottom = 2;
            this.TxbSubGrupoDesc.Border.PaddingLeft = 4;
            this.TxbSubGrupoDesc.Border.PaddingRight = 4;
            this.TxbSubGrupoDesc.Border.PaddingTop = 2;
            this.TxbSubGrupoDesc.Enabled = false;
            this.TxbSubGrupoDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbSubGrupoDesc.Location = new System.Drawing.Point(229, 114);
            this.TxbSubGrupoDesc.Name = "TxbSubGrupoDesc";
            this.TxbSubGrupoDesc.Size = new System.Drawing.Size(337, 18);
            this.TxbSubGrupoDesc.TabIndex = 9;
            // TxbGrupoDesc
            this.TxbGrupoDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbGrupoDesc.Border.PaddingBottom = 2;
            this.TxbGrupoDesc.Border.PaddingLeft = 4;
            this.TxbGrupoDesc.Border.PaddingRight = 4;
            this.TxbGrupoDesc.Border.PaddingTop = 2;
            this.TxbGrupoDesc.Enabled = false;
            this.TxbGrupoDesc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbGrupoDesc.Location = new System.Drawing.Point(229, 83);
            this.TxbGrupoDesc.Margin = new System.Windows.Forms.Padding(5);
            this.TxbGrupoDesc.Name = "TxbGrupoDesc";
            this.TxbGrupoDesc.Size = new System.Drawing.Size(337, 18);
            this.TxbGrupoDesc.TabIndex = 7;
            // TxbDescripcion
            this.TxbDescripcion.BackgroundStyle.Class = "RichTextBoxBorder";
            this.TxbDescripcion.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbDescripcion.Location = new System.Drawing.Point(93, 178);
            this.TxbDescripcion.Name = "TxbDescripcion";
            this.TxbDescripcion.Size = new System.Drawing.Size(473, 55);
            this.TxbDescripcion.TabIndex = 12;
            // TxbNombre
            this.TxbNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbNombre.Border.PaddingBottom = 2;
            this.TxbNombre.Border.PaddingLeft = 4;
            this.TxbNombre.Border.PaddingRight = 4;
            this.TxbNombre.Border.PaddingTop = 2;
            this.TxbNombre.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbNombre.Location = new System.Drawing.Point(342, 16);
            this.TxbNombre.Margin = new System.Windows.Forms.Padding(5);
            this.TxbNombre.Name = "TxbNombre";
            this.TxbNombre.Size = new System.Drawing.Size(224, 18);
            this.TxbNombre.TabIndex = 3;
            // TxbSubGrupo
            this.TxbSubGrupo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbSubGrupo.Border.PaddingBottom = 2;
            this.TxbSubGrupo.Border.PaddingLeft = 4;
            this.TxbSubGrupo.Border.PaddingRight = 4;
            this.TxbSubGrupo.Border.PaddingTop = 2;
            this.TxbSubGrupo.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbSubGrupo.ButtonCustom.Visible = true;
            this.TxbSubGrupo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbSubGrupo.Location = new System.Drawing.Point(93, 114);
            this.TxbSubGrupo.Name = "TxbSubGrupo";
            this.TxbSubGrupo.Size = new System.Drawing.Size(122, 18);
            this.TxbSubGrupo.TabIndex = 8;
            this.TxbSubGrupo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX6
            this.LabelX6.AutoSize = true;
            this.LabelX6.BackColor = System.Drawing.Color.Transparent;
            this.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX6.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX6.Location = new System.Drawing.Point(6, 117);
            this.LabelX6.Name = "LabelX6";
            this.LabelX6.Size = new System.Drawing.Size(61, 16);
            this.LabelX6.TabIndex = 107;
            this.LabelX6.Text = "Sub-Grupo";
            // TxbGrupo
            this.TxbGrupo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbGrupo.Border.PaddingBottom = 2;
            this.TxbGrupo.Border.PaddingLeft = 4;
            this.TxbGrupo.Border.PaddingRight = 4;
            this.TxbGrupo.Border.PaddingTop = 2;
            this.TxbGrupo.ButtonCustom.Image = global::Contabilidad.My.Resources.Resources.Search10;
            this.TxbGrupo.ButtonCustom.Visible = true;
            this.TxbGrupo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbGrupo.Location = new System.Drawing.Point(93, 81);
            this.TxbGrupo.Name = "TxbGrupo";
            this.TxbGrupo.Size = new System.Drawing.Size(122, 18);
            this.TxbGrupo.TabIndex = 6;
            this.TxbGrupo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX7
            this.LabelX7.AutoSize = true;
            this.LabelX7.BackColor = System.Drawing.Color.Transparent;
            this.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX7.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX7.Location = new System.Drawing.Point(6, 84);
            this.LabelX7.Name = "LabelX7";
            this.LabelX7.Size = new System.Drawing.Size(36, 16);
            this.LabelX7.TabIndex = 105;
            this.LabelX7.Text = "Grupo";
            // TxbCodigoInterno
            this.TxbCodigoInterno.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbCodigoInterno.Border.PaddingBottom = 2;
            this.TxbCodigoInterno.Border.PaddingLeft = 4;
            this.TxbCodigoInterno.Border.PaddingRight = 4;
            this.TxbCodigoInterno.Border.PaddingTop = 2;
            this.TxbCodigoInterno.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbCodigoInterno.Location = new System.Drawing.Point(93, 15);
            this.TxbCodigoInterno.Name = "TxbCodigoInterno";
            this.TxbCodigoInterno.Size = new System.Drawing.Size(161, 18);
            this.TxbCodigoInterno.TabIndex = 2;
            this.TxbCodigoInterno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX5
            this.LabelX5.AutoSize = true;
            this.LabelX5.BackColor = System.Drawing.Color.Transparent;
            this.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX5.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX5.Location = new System.Drawing.Point(6, 16);
            this.LabelX5.Name = "LabelX5";
            this.LabelX5.Size = new System.Drawing.Size(81, 16);
            this.LabelX5.TabIndex = 106;
            this.LabelX5.Text = "Código Interno";
            // TxbNumeroSerie
            this.TxbNumeroSerie.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.TxbNumeroSerie.Border.PaddingBottom = 2;
            this.TxbNumeroSerie.Border.PaddingLeft = 4;
            this.TxbNumeroSerie.Border.PaddingRight = 4;
            this.TxbNumeroSerie.Border.PaddingTop = 2;
            this.TxbNumeroSerie.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxbNumeroSerie.Location = new System.Drawing.Point(93, 48);
            this.TxbNumeroSerie.Name = "TxbNumeroSerie";
            this.TxbNumeroSerie.Size = new System.Drawing.Size(161, 18);
            this.TxbNumeroSerie.TabIndex = 4;
            this.TxbNumeroSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // LabelX4
            this.LabelX4.AutoSize = true;
            this.LabelX4.BackColor = System.Drawing.Color.Transparent;
            this.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX4.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX4.Location = new System.Drawing.Point(6, 48);
            this.LabelX4.Name = "LabelX4";
            this.LabelX4.Size = new System.Drawing.Size(76, 16);
            this.LabelX4.TabIndex = 104;
            this.LabelX4.Text = "Número Serie";
            // LabelX3
            this.LabelX3.AutoSize = true;
            this.LabelX3.BackColor = System.Drawing.Color.Transparent;
            this.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX3.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX3.Location = new System.Drawing.Point(291, 15);
            this.LabelX3.Name = "LabelX3";
            this.LabelX3.Size = new System.Drawing.Size(45, 16);
            this.LabelX3.TabIndex = 102;
            this.LabelX3.Text = "Nombre";
            // LabelX2
            this.LabelX2.AutoSize = true;
            this.LabelX2.BackColor = System.Drawing.Color.Transparent;
            this.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.LabelX2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelX2.Location = new System.Drawing.Point(6, 178);
            this.LabelX2.Name = "LabelX2";
            this.LabelX2.Size = new System.Drawing.Size(65, 16);
            this.LabelX2.TabIndex = 103;
            this.LabelX2.Text = "Descripción";
            // FrmAfiIngresoActivo
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(594, 576);
            this.Controls.Add(this.TabControl2);
            this.Controls.Add(this.GroupPanel1);
            this.Controls.Add(this.GroupPanel3);
            this.Controls.Add(this.Bar2);
            this.Controls.Add(this.RibbonControl2);
            this.EnableGlass = false;
            this.FlattenMDIBorder = false;
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(594, 577);
            this.MinimumSize = new System.Drawing.Size(594, 577);
            this.Name = "FrmAfiIngresoActivo";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Ingreso Activo Fijo";
            ((System.ComponentModel.ISupportInitialize)this.Bar2).EndInit();
            this.Bar2.ResumeLayout(false);
            this.Bar2.PerformLayout();
            this.TabControlPanel4.ResumeLayout(false);
            this.GroupPanel7.ResumeLayout(false);
            this.GroupPanel7.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.DtpFechaVencimientocyv).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.DtpFechaDeccyv).EndInit();
            this.TabControlPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)this.TabControl2).EndInit();
            this.TabControl2.ResumeLayout(false);
            this.TabControlPanel3.ResumeLayout(false);
            this.GroupPanel5.ResumeLayout(false);
            this.GroupPanel5.PerformLayout();
            this.TabControlPanel2.ResumeLayout(false);
            this.GroupPanel4.ResumeLayout(false);
            this.GroupPanel4.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.DtpFecUltimaDepre).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.DtpFechaCompra).EndInit();
            this.GroupPanel3.ResumeLayout(false);
            this.GroupPanel3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.DtpFechaIngreso).EndInit();
            this.GroupPanel1.ResumeLayout(false);
            this.GroupPanel1.PerformLayout();
            this.ResumeLayout(false);

        }
    }
}
