/*
 * Windows Forms editor for one asset maintenance record. It has a ribbon File menu, an ID row
 * (record ID, asset ID and a read-only asset name) and a detail panel (date, description, cost,
 * supplier with a read-only supplier name, and notes). The text of TxbID sets the mode: "*" marks
 * a new record, an empty box means no record is chosen yet, and a number names an existing record.
 * Consulta reads a record by that number through ClsAfiMantenimiento and fills in the names from
 * ClsAfiBienes and Clientes; Grabar copies the fields back and saves; Eliminar deletes by number
 * and then resets the form through Limpiar. Several controls sit behind properties whose setters
 * move event handlers from the old control to the new one, so the assignments in
 * InitializeComponent are what attach the click and key handlers.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using DevComponents.DotNetBar.SuperGrid;
using DevComponents.DotNetBar.Metro;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>Formulario de ingreso de mantenimientos de activos fijos.</summary>
    [DesignerGenerated()]
    public class FrmAfiMantenimiento : DevComponents.DotNetBar.Office2007RibbonForm
    {
        /// <summary>
        /// InitializeComponent creates this container, and TabItem3 is registered with it. Dispose
        /// releases the container and everything registered in it.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Created in the Load handler from MdlVariables.StrCon, so it stays null until the form
        /// has loaded.
        /// </summary>
        private ClsParametrosCon parametrosCon;

        /// <summary>Constructor del formulario FrmAfiMantenimiento.</summary>
        public FrmAfiMantenimiento()
        {
            // Subscribing before InitializeComponent is harmless because Load only fires when the
            // form is first shown. By then the status bar label that the handler writes to already
            // exists.
            Load += FrmAfiMantenimiento_Load;
            InitializeComponent();
        }

        /// <summary>Método Dispose.</summary>
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // Components are disposed only on an explicit Dispose (disposing true), not from
                // the finalizer path. The null check covers a form whose InitializeComponent never
                // ran.
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                // In the finally block so the base form still releases its handle and child
                // controls even if disposing the container throws.
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Builds and lays out every control. Each assignment such as BtnNuevo = new ButtonItem()
        /// goes through the matching property below, so the setters attach event handlers as the
        /// controls are created. Suspend/ResumeLayout and BeginInit/EndInit group the property
        /// changes so layout runs once at the end. Equal minimum and maximum sizes of 594x315 keep
        /// the window from being resized.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            RibbonControl2 = new DevComponents.DotNetBar.RibbonControl();
            Office2007StartButton2 = new DevComponents.DotNetBar.Office2007StartButton();
            ItemContainer5 = new DevComponents.DotNetBar.ItemContainer();
            ItemContainer6 = new DevComponents.DotNetBar.ItemContainer();
            ItemContainer7 = new DevComponents.DotNetBar.ItemContainer();
            BtnNuevo = new DevComponents.DotNetBar.ButtonItem();
            BtnLimpiar = new DevComponents.DotNetBar.ButtonItem();
            BtnGuardar = new DevComponents.DotNetBar.ButtonItem();
            BtnEliminar = new DevComponents.DotNetBar.ButtonItem();
            BtnImprimirVale = new DevComponents.DotNetBar.ButtonItem();
            ItemContainer8 = new DevComponents.DotNetBar.ItemContainer();
            ButtonItem23 = new DevComponents.DotNetBar.ButtonItem();
            Bar2 = new DevComponents.DotNetBar.Bar();
            lblInfo = new DevComponents.DotNetBar.LabelItem();
            lblnombrefantasia = new DevComponents.DotNetBar.LabelItem();
            GroupPanel6 = new DevComponents.DotNetBar.Controls.GroupPanel();
            LabelX14 = new DevComponents.DotNetBar.LabelX();
            TxtDireccion = new System.Windows.Forms.TextBox();
            LabelX13 = new DevComponents.DotNetBar.LabelX();
            LabelX12 = new DevComponents.DotNetBar.LabelX();
            LabelX11 = new DevComponents.DotNetBar.LabelX();
            LabelX9 = new DevComponents.DotNetBar.LabelX();
            LabelX22 = new DevComponents.DotNetBar.LabelX();
            cmbRegion = new System.Windows.Forms.ComboBox();
            cmbComuna = new System.Windows.Forms.ComboBox();
            cmbTipoActivo = new System.Windows.Forms.ComboBox();
            cmbCondicion = new System.Windows.Forms.ComboBox();
            cmbIdTipoBien = new System.Windows.Forms.ComboBox();
            TabControlPanel1 = new DevComponents.DotNetBar.TabControlPanel();
            TabItem3 = new DevComponents.DotNetBar.TabItem(components);
            GroupPanel3 = new DevComponents.DotNetBar.Controls.GroupPanel();
            TxbActivoDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            LabelX1 = new DevComponents.DotNetBar.LabelX();
            TxbID = new DevComponents.DotNetBar.Controls.TextBoxX();
            LabelX5 = new DevComponents.DotNetBar.LabelX();
            TxbIDActivo = new DevComponents.DotNetBar.Controls.TextBoxX();
            GroupPanel1 = new DevComponents.DotNetBar.Controls.GroupPanel();
            TxbNotas = new System.Windows.Forms.RichTextBox();
            LabelX10 = new DevComponents.DotNetBar.LabelX();
            LabelX4 = new DevComponents.DotNetBar.LabelX();
            DtpFechaMant = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            TxbProveedorDesc = new DevComponents.DotNetBar.Controls.TextBoxX();
            TxbProveedor = new DevComponents.DotNetBar.Controls.TextBoxX();
            LabelX21 = new DevComponents.DotNetBar.LabelX();
            TxbCosto = new DevComponents.DotNetBar.Controls.TextBoxX();
            LabelX6 = new DevComponents.DotNetBar.LabelX();
            TxbDescripcion = new DevComponents.DotNetBar.Controls.TextBoxX();
            LabelX3 = new DevComponents.DotNetBar.LabelX();
            ((System.ComponentModel.ISupportInitialize)Bar2).BeginInit();
            TabControlPanel1.SuspendLayout();
            GroupPanel3.SuspendLayout();
            GroupPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)DtpFechaMant).BeginInit();
            SuspendLayout();
            // 
            // RibbonControl2
            // 
            RibbonControl2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            RibbonControl2.CaptionVisible = true;
            RibbonControl2.Dock = DockStyle.Top;
            RibbonControl2.KeyTipsFont = new Font("Tahoma", 7F);
            RibbonControl2.Location = new Point(5, 1);
            RibbonControl2.Name = "RibbonControl2";
            RibbonControl2.Padding = new System.Windows.Forms.Padding(0, 0, 0, 2);
            RibbonControl2.QuickToolbarItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { Office2007StartButton2 });
            RibbonControl2.Size = new Size(584, 48);
            RibbonControl2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            RibbonControl2.SystemText.MaximizeRibbonText = "&Maximize the Ribbon";
            RibbonControl2.SystemText.MinimizeRibbonText = "Mi&nimize the Ribbon";
            RibbonControl2.SystemText.QatAddItemText = "&Add to Quick Access Toolbar";
            RibbonControl2.SystemText.QatCustomizeMenuLabel = "<b>Customize Quick Access Toolbar</b>";
            RibbonControl2.SystemText.QatCustomizeText = "&Customize Quick Access Toolbar...";
            RibbonControl2.SystemText.QatDialogAddButton = "&Add >>";
            RibbonControl2.SystemText.QatDialogCancelButton = "Cancel";
            RibbonControl2.SystemText.QatDialogCaption = "Customize Quick Access Toolbar";
            RibbonControl2.SystemText.QatDialogCategoriesLabel = "&Choose commands from:";
            RibbonControl2.SystemText.QatDialogOkButton = "OK";
            RibbonControl2.SystemText.QatDialogPlacementCheckbox = "&Place Quick Access Toolbar below the Ribbon";
            RibbonControl2.SystemText.QatDialogRemoveButton = "&Remove";
            RibbonControl2.SystemText.QatPlaceAboveRibbonText = "&Place Quick Access Toolbar above the Ribbon";
            RibbonControl2.SystemText.QatPlaceBelowRibbonText = "&Place Quick Access Toolbar below the Ribbon";
            RibbonControl2.SystemText.QatRemoveItemText = "&Remove from Quick Access Toolbar";
            RibbonControl2.TabGroupHeight = 14;
            RibbonControl2.TabIndex = 6;
            RibbonControl2.Text = "RibbonControl2";
            // 
            // Office2007StartButton2
            // 
            Office2007StartButton2.AutoExpandOnClick = true;
            Office2007StartButton2.CanCustomize = false;
            Office2007StartButton2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image;
            Office2007StartButton2.Image = My.Resources.Resources.mantenimiento;
            Office2007StartButton2.ImageFixedSize = new Size(32, 32);
            Office2007StartButton2.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.Default;
            Office2007StartButton2.ImagePaddingHorizontal = 2;
            Office2007StartButton2.ImagePaddingVertical = 2;
            Office2007StartButton2.Name = "Office2007StartButton2";
            Office2007StartButton2.ShowSubItems = false;
            Office2007StartButton2.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { ItemContainer5 });
            Office2007StartButton2.Text = "&File";
            // 
            // ItemContainer5
            // 
            ItemContainer5.BackgroundStyle.Class = "RibbonFileMenuContainer";
            ItemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            ItemContainer5.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            ItemContainer5.Name = "ItemContainer5";
            ItemContainer5.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { ItemContainer6, ItemContainer8 });
            ItemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // ItemContainer6
            // 
            ItemContainer6.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer";
            ItemContainer6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            ItemContainer6.ItemSpacing = 0;
            ItemContainer6.Name = "ItemContainer6";
            ItemContainer6.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { ItemContainer7 });
            ItemContainer6.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // ItemContainer7
            // 
            ItemContainer7.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer";
            ItemContainer7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            ItemContainer7.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            ItemContainer7.MinimumSize = new Size(120, 0);
            ItemContainer7.Name = "ItemContainer7";
            ItemContainer7.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { BtnNuevo, BtnLimpiar, BtnGuardar, BtnEliminar, BtnImprimirVale });
            ItemContainer7.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // BtnNuevo
            // 
            BtnNuevo.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            BtnNuevo.Image = My.Resources.Resources.doc_nuevo;
            BtnNuevo.ImageFixedSize = new Size(32, 32);
            BtnNuevo.Name = "BtnNuevo";
            BtnNuevo.SubItemsExpandWidth = 24;
            BtnNuevo.Text = "&Nuevo";
            // 
            // BtnLimpiar
            // 
            BtnLimpiar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            BtnLimpiar.Image = My.Resources.Resources.limp;
            BtnLimpiar.ImageFixedSize = new Size(32, 32);
            BtnLimpiar.Name = "BtnLimpiar";
            BtnLimpiar.SubItemsExpandWidth = 24;
            BtnLimpiar.Text = "&Limpiar";
            // 
            // BtnGuardar
            // 
            BtnGuardar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            BtnGuardar.Image = My.Resources.Resources.guardar;
            BtnGuardar.ImageFixedSize = new Size(28, 28);
            BtnGuardar.Name = "BtnGuardar";
            BtnGuardar.SubItemsExpandWidth = 24;
            BtnGuardar.Text = "&Guardar";
            // 
            // BtnEliminar
            // 
            BtnEliminar.BeginGroup = true;
            BtnEliminar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            BtnEliminar.Image = My.Resources.Resources.eliminar1;
            BtnEliminar.ImageFixedSize = new Size(32, 32);
            BtnEliminar.Name = "BtnEliminar";
            BtnEliminar.SubItemsExpandWidth = 24;
            BtnEliminar.Text = "&Eliminar";
            // 
            // BtnImprimirVale
            // 
            BtnImprimirVale.BeginGroup = true;
            BtnImprimirVale.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            BtnImprimirVale.Image = My.Resources.Resources.impresora_portatil;
            BtnImprimirVale.ImageFixedSize = new Size(32, 32);
            BtnImprimirVale.Name = "BtnImprimirVale";
            BtnImprimirVale.SubItemsExpandWidth = 24;
            BtnImprimirVale.Text = "&Imprimir Etiqueta";
            BtnImprimirVale.Visible = false;
            // 
            // ItemContainer8
            // 
            ItemContainer8.BackgroundStyle.Class = "RibbonFileMenuBottomContainer";
            ItemContainer8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            ItemContainer8.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right;
            ItemContainer8.Name = "ItemContainer8";
            ItemContainer8.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { ButtonItem23 });
            ItemContainer8.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // ButtonItem23
            // 
            ButtonItem23.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            ButtonItem23.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            ButtonItem23.Name = "ButtonItem23";
            ButtonItem23.SubItemsExpandWidth = 24;
            ButtonItem23.Text = "&Salir";
            // 
            // Bar2
            // 
            Bar2.AntiAlias = true;
            Bar2.CanAutoHide = false;
            Bar2.CanCustomize = false;
            Bar2.Dock = DockStyle.Bottom;
            Bar2.FadeEffect = true;
            Bar2.Font = new Font("Segoe UI", 9F);
            Bar2.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] { lblInfo, lblnombrefantasia });
            Bar2.Location = new Point(5, 295);
            Bar2.Name = "Bar2";
            Bar2.PaddingBottom = 0;
            Bar2.PaddingLeft = 0;
            Bar2.PaddingRight = 0;
            Bar2.PaddingTop = 0;
            Bar2.Size = new Size(584, 17);
            Bar2.Stretch = true;
            Bar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            Bar2.TabIndex = 109;
            Bar2.TabStop = false;
            Bar2.Text = "Bar2";
            // 
            // lblInfo
            // 
            lblInfo.Name = "lblInfo";
            // 
            // lblnombrefantasia
            // 
            lblnombrefantasia.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far;
            lblnombrefantasia.Name = "lblnombrefantasia";
            lblnombrefantasia.Text = "LabelItem2";
            // 
            // GroupPanel6
            // 
            GroupPanel6.CanvasColor = SystemColors.Control;
            GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            GroupPanel6.Dock = DockStyle.Fill;
            GroupPanel6.IsShadowEnabled = true;
            GroupPanel6.Location = new Point(1, 1);
            GroupPanel6.Name = "GroupPanel6";
            GroupPanel6.Size = new Size(576, 213);
            GroupPanel6.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            GroupPanel6.Style.BackColorGradientAngle = 90;
            GroupPanel6.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            GroupPanel6.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel6.Style.BorderBottomWidth = 1;
            GroupPanel6.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            GroupPanel6.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel6.Style.BorderLeftWidth = 1;
            GroupPanel6.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel6.Style.BorderRightWidth = 1;
            GroupPanel6.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel6.Style.BorderTopWidth = 1;
            GroupPanel6.Style.CornerDiameter = 4;
            GroupPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            GroupPanel6.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            GroupPanel6.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            GroupPanel6.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            GroupPanel6.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            GroupPanel6.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            GroupPanel6.TabIndex = 4;
            // 
            // LabelX14
            // 
            LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX14.BackColor = Color.Transparent;
            LabelX14.AutoSize = true;
            LabelX14.Location = new Point(16, 51);
            LabelX14.Name = "LabelX14";
            LabelX14.Size = new Size(0, 0);
            LabelX14.TabIndex = 80;
            // 
            // TxtDireccion
            // 
            TxtDireccion.CharacterCasing = CharacterCasing.Upper;
            TxtDireccion.Location = new Point(109, 51);
            TxtDireccion.MaxLength = 50;
            TxtDireccion.Name = "TxtDireccion";
            TxtDireccion.Size = new Size(337, 20);
            TxtDireccion.TabIndex = 3;
            // 
            // LabelX13
            // 
            LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX13.BackColor = Color.Transparent;
            LabelX13.AutoSize = true;
            LabelX13.Location = new Point(16, 121);
            LabelX13.Name = "LabelX13";
            LabelX13.Size = new Size(0, 0);
            LabelX13.TabIndex = 84;
            // 
            // LabelX12
            // 
            LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX12.BackColor = Color.Transparent;
            LabelX12.AutoSize = true;
            LabelX12.Location = new Point(252, 88);
            LabelX12.Name = "LabelX12";
            LabelX12.Size = new Size(0, 0);
            LabelX12.TabIndex = 83;
            // 
            // LabelX11
            // 
            LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX11.BackColor = Color.Transparent;
            LabelX11.AutoSize = true;
            LabelX11.Location = new Point(16, 19);
            LabelX11.Name = "LabelX11";
            LabelX11.Size = new Size(0, 0);
            LabelX11.TabIndex = 79;
            // 
            // LabelX9
            // 
            LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX9.BackColor = Color.Transparent;
            LabelX9.AutoSize = true;
            LabelX9.Location = new Point(251, 19);
            LabelX9.Name = "LabelX9";
            LabelX9.Size = new Size(0, 0);
            LabelX9.TabIndex = 79;
            // 
            // LabelX22
            // 
            LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX22.BackColor = Color.Transparent;
            LabelX22.AutoSize = true;
            LabelX22.Location = new Point(16, 88);
            LabelX22.Name = "LabelX22";
            LabelX22.Size = new Size(0, 0);
            LabelX22.TabIndex = 106;
            // 
            // cmbRegion
            // 
            cmbRegion.FormattingEnabled = true;
            cmbRegion.Location = new Point(109, 86);
            cmbRegion.Name = "cmbRegion";
            cmbRegion.Size = new Size(114, 21);
            cmbRegion.TabIndex = 142;
            // 
            // cmbComuna
            // 
            cmbComuna.FormattingEnabled = true;
            cmbComuna.Location = new Point(325, 86);
            cmbComuna.Name = "cmbComuna";
            cmbComuna.Size = new Size(121, 21);
            cmbComuna.TabIndex = 143;
            // 
            // cmbTipoActivo
            // 
            cmbTipoActivo.FormattingEnabled = true;
            cmbTipoActivo.Items.AddRange(new object[] { "Activo Fijo", "Activo Inmobilizado" });
            cmbTipoActivo.Location = new Point(325, 14);
            cmbTipoActivo.Name = "cmbTipoActivo";
            cmbTipoActivo.Size = new Size(121, 21);
            cmbTipoActivo.TabIndex = 145;
            // 
            // cmbCondicion
            // 
            cmbCondicion.FormattingEnabled = true;
            cmbCondicion.Items.AddRange(new object[] { "Nuevo", "Usado" });
            cmbCondicion.Location = new Point(109, 119);
            cmbCondicion.Name = "cmbCondicion";
            cmbCondicion.Size = new Size(113, 21);
            cmbCondicion.TabIndex = 146;
            // 
            // cmbIdTipoBien
            // 
            cmbIdTipoBien.FormattingEnabled = true;
            cmbIdTipoBien.Items.AddRange(new object[] { "Activo Fijo", "Activo Inmobilizado" });
            cmbIdTipoBien.Location = new Point(110, 14);
            cmbIdTipoBien.Name = "cmbIdTipoBien";
            cmbIdTipoBien.Size = new Size(113, 21);
            cmbIdTipoBien.TabIndex = 148;
            // 
            // TabControlPanel1
            // 
            TabControlPanel1.Controls.Add(GroupPanel6);
            TabControlPanel1.Dock = DockStyle.Fill;
            TabControlPanel1.Location = new Point(0, 23);
            TabControlPanel1.Name = "TabControlPanel1";
            TabControlPanel1.Padding = new System.Windows.Forms.Padding(1);
            TabControlPanel1.Size = new Size(578, 215);
            TabControlPanel1.Style.BackColor1.Color = Color.FromArgb(194, 217, 247);
            TabControlPanel1.Style.BackColor2.Color = Color.FromArgb(194, 217, 247);
            TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            TabControlPanel1.Style.BorderColor.Color = Color.FromArgb(172, 168, 153);
            TabControlPanel1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right | DevComponents.DotNetBar.eBorderSide.Bottom;
            TabControlPanel1.Style.GradientAngle = 90;
            TabControlPanel1.TabIndex = 2;
            TabControlPanel1.TabItem = TabItem3;
            TabControlPanel1.UseCustomStyle = true;
            // 
            // TabItem3
            // 
            TabItem3.AttachedControl = TabControlPanel1;
            TabItem3.Name = "TabItem3";
            TabItem3.Text = "Compra";
            // 
            // GroupPanel3
            // 
            GroupPanel3.CanvasColor = SystemColors.Control;
            GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            GroupPanel3.Controls.Add(TxbActivoDesc);
            GroupPanel3.Controls.Add(LabelX1);
            GroupPanel3.Controls.Add(TxbID);
            GroupPanel3.Controls.Add(LabelX5);
            GroupPanel3.Controls.Add(TxbIDActivo);
            GroupPanel3.Dock = DockStyle.Top;
            GroupPanel3.Location = new Point(5, 49);
            GroupPanel3.Name = "GroupPanel3";
            GroupPanel3.Size = new Size(584, 37);
            GroupPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            GroupPanel3.Style.BackColorGradientAngle = 90;
            GroupPanel3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel3.Style.BorderBottomWidth = 1;
            GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel3.Style.BorderLeftWidth = 1;
            GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel3.Style.BorderRightWidth = 1;
            GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel3.Style.BorderTopWidth = 1;
            GroupPanel3.Style.CornerDiameter = 4;
            GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            GroupPanel3.TabIndex = 201;
            // 
            // TxbActivoDesc
            // 
            TxbActivoDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            TxbActivoDesc.Border.PaddingBottom = 2;
            TxbActivoDesc.Border.PaddingLeft = 4;
            TxbActivoDesc.Border.PaddingRight = 4;
            TxbActivoDesc.Border.PaddingTop = 2;
            TxbActivoDesc.Enabled = false;
            TxbActivoDesc.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            TxbActivoDesc.Location = new Point(290, 9);
            TxbActivoDesc.Margin = new System.Windows.Forms.Padding(5);
            TxbActivoDesc.Name = "TxbActivoDesc";
            TxbActivoDesc.Size = new Size(282, 18);
            TxbActivoDesc.TabIndex = 3;
            // 
            // LabelX1
            // 
            LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX1.BackColor = Color.Transparent;
            LabelX1.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, 0);
            LabelX1.AutoSize = true;
            LabelX1.Location = new Point(6, 9);
            LabelX1.Name = "LabelX1";
            LabelX1.Size = new Size(14, 16);
            LabelX1.TabIndex = 101;
            LabelX1.Text = "ID";
            // 
            // TxbID
            // 
            TxbID.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            TxbID.Border.PaddingBottom = 2;
            TxbID.Border.PaddingLeft = 4;
            TxbID.Border.PaddingRight = 4;
            TxbID.Border.PaddingTop = 2;
            TxbID.ButtonCustom.Image = My.Resources.Resources.Search10;
            TxbID.ButtonCustom.Visible = true;
            TxbID.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            TxbID.Location = new Point(26, 9);
            TxbID.Name = "TxbID";
            TxbID.Size = new Size(97, 18);
            TxbID.TabIndex = 1;
            TxbID.TextAlign = HorizontalAlignment.Right;
            // 
            // LabelX5
            // 
            LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX5.BackColor = Color.Transparent;
            LabelX5.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, 0);
            LabelX5.AutoSize = true;
            LabelX5.Location = new Point(129, 9);
            LabelX5.Name = "LabelX5";
            LabelX5.Size = new Size(50, 16);
            LabelX5.TabIndex = 106;
            LabelX5.Text = "ID Activo";
            // 
            // TxbIDActivo
            // 
            TxbIDActivo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            TxbIDActivo.Border.PaddingBottom = 2;
            TxbIDActivo.Border.PaddingLeft = 4;
            TxbIDActivo.Border.PaddingRight = 4;
            TxbIDActivo.Border.PaddingTop = 2;
            TxbIDActivo.ButtonCustom.Image = My.Resources.Resources.Search10;
            TxbIDActivo.ButtonCustom.Visible = true;
            TxbIDActivo.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            TxbIDActivo.Location = new Point(185, 9);
            TxbIDActivo.Name = "TxbIDActivo";
            TxbIDActivo.Size = new Size(97, 18);
            TxbIDActivo.TabIndex = 2;
            TxbIDActivo.TextAlign = HorizontalAlignment.Right;
            // 
            // GroupPanel1
            // 
            GroupPanel1.CanvasColor = SystemColors.Control;
            GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            GroupPanel1.Controls.Add(TxbNotas);
            GroupPanel1.Controls.Add(LabelX10);
            GroupPanel1.Controls.Add(LabelX4);
            GroupPanel1.Controls.Add(DtpFechaMant);
            GroupPanel1.Controls.Add(TxbProveedorDesc);
            GroupPanel1.Controls.Add(TxbProveedor);
            GroupPanel1.Controls.Add(LabelX21);
            GroupPanel1.Controls.Add(TxbCosto);
            GroupPanel1.Controls.Add(LabelX6);
            GroupPanel1.Controls.Add(TxbDescripcion);
            GroupPanel1.Controls.Add(LabelX3);
            GroupPanel1.Dock = DockStyle.Fill;
            GroupPanel1.Location = new Point(5, 86);
            GroupPanel1.Name = "GroupPanel1";
            GroupPanel1.Size = new Size(584, 209);
            GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            GroupPanel1.Style.BackColorGradientAngle = 90;
            GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel1.Style.BorderBottomWidth = 1;
            GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel1.Style.BorderLeftWidth = 1;
            GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel1.Style.BorderRightWidth = 1;
            GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            GroupPanel1.Style.BorderTopWidth = 1;
            GroupPanel1.Style.CornerDiameter = 4;
            GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
            GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
            GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            GroupPanel1.TabIndex = 202;
            // 
            // TxbNotas
            // 
            TxbNotas.Location = new Point(149, 139);
            TxbNotas.Name = "TxbNotas";
            TxbNotas.Size = new Size(426, 55);
            TxbNotas.TabIndex = 181;
            TxbNotas.Text = "";
            // 
            // LabelX10
            // 
            LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX10.BackColor = Color.Transparent;
            LabelX10.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, 0);
            LabelX10.AutoSize = true;
            LabelX10.Location = new Point(3, 140);
            LabelX10.Name = "LabelX10";
            LabelX10.Size = new Size(34, 16);
            LabelX10.TabIndex = 180;
            LabelX10.Text = "Notas";
            // 
            // LabelX4
            // 
            LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX4.BackColor = Color.Transparent;
            LabelX4.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, 0);
            LabelX4.AutoSize = true;
            LabelX4.Location = new Point(6, 13);
            LabelX4.Name = "LabelX4";
            LabelX4.Size = new Size(118, 16);
            LabelX4.TabIndex = 173;
            LabelX4.Text = "Fecha Mantenimiento";
            // 
            // DtpFechaMant
            // 
            DtpFechaMant.BackgroundStyle.Class = "DateTimeInputBackground";
            DtpFechaMant.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            DtpFechaMant.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow;
            DtpFechaMant.ButtonDropDown.Visible = true;
            DtpFechaMant.IsPopupCalendarOpen = false;
            DtpFechaMant.Location = new Point(149, 9);
            DtpFechaMant.MonthCalendar.AnnuallyMarkedDates = new DateTime[0];
            DtpFechaMant.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            DtpFechaMant.MonthCalendar.CalendarDimensions = new Size(1, 1);
            DtpFechaMant.MonthCalendar.ClearButtonVisible = true;
            DtpFechaMant.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2;
            DtpFechaMant.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90;
            DtpFechaMant.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground;
            DtpFechaMant.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            DtpFechaMant.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder;
            DtpFechaMant.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1;
            DtpFechaMant.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            DtpFechaMant.MonthCalendar.DisplayMonth = new DateTime(2024, 9, 1, 0, 0, 0, 0);
            DtpFechaMant.MonthCalendar.FirstDayOfWeek = DayOfWeek.Monday;
            DtpFechaMant.MonthCalendar.MarkedDates = new DateTime[0];
            DtpFechaMant.MonthCalendar.MonthlyMarkedDates = new DateTime[0];
            DtpFechaMant.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            DtpFechaMant.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90;
            DtpFechaMant.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            DtpFechaMant.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            DtpFechaMant.MonthCalendar.TodayButtonVisible = true;
            DtpFechaMant.MonthCalendar.WeeklyMarkedDays = new DayOfWeek[0];
            DtpFechaMant.Name = "DtpFechaMant";
            DtpFechaMant.Size = new Size(133, 20);
            DtpFechaMant.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            DtpFechaMant.TabIndex = 4;
            // 
            // TxbProveedorDesc
            // 
            TxbProveedorDesc.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            TxbProveedorDesc.Border.PaddingBottom = 2;
            TxbProveedorDesc.Border.PaddingLeft = 4;
            TxbProveedorDesc.Border.PaddingRight = 4;
            TxbProveedorDesc.Border.PaddingTop = 2;
            TxbProveedorDesc.Enabled = false;
            TxbProveedorDesc.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            TxbProveedorDesc.Location = new Point(275, 104);
            TxbProveedorDesc.Name = "TxbProveedorDesc";
            TxbProveedorDesc.Size = new Size(300, 18);
            TxbProveedorDesc.TabIndex = 13;
            // 
            // TxbProveedor
            // 
            TxbProveedor.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            TxbProveedor.Border.PaddingBottom = 2;
            TxbProveedor.Border.PaddingLeft = 4;
            TxbProveedor.Border.PaddingRight = 4;
            TxbProveedor.Border.PaddingTop = 2;
            TxbProveedor.ButtonCustom.Image = My.Resources.Resources.Search10;
            TxbProveedor.ButtonCustom.Visible = true;
            TxbProveedor.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            TxbProveedor.Location = new Point(149, 106);
            TxbProveedor.Name = "TxbProveedor";
            TxbProveedor.Size = new Size(115, 18);
            TxbProveedor.TabIndex = 12;
            TxbProveedor.TextAlign = HorizontalAlignment.Right;
            // 
            // LabelX21
            // 
            LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX21.BackColor = Color.Transparent;
            LabelX21.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, 0);
            LabelX21.AutoSize = true;
            LabelX21.Location = new Point(3, 106);
            LabelX21.Name = "LabelX21";
            LabelX21.Size = new Size(58, 16);
            LabelX21.TabIndex = 171;
            LabelX21.Text = "Proveedor";
            // 
            // TxbCosto
            // 
            TxbCosto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            TxbCosto.Border.PaddingBottom = 2;
            TxbCosto.Border.PaddingLeft = 4;
            TxbCosto.Border.PaddingRight = 4;
            TxbCosto.Border.PaddingTop = 2;
            TxbCosto.ButtonCustom.Image = My.Resources.Resources.Search10;
            TxbCosto.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            TxbCosto.Location = new Point(149, 73);
            TxbCosto.Name = "TxbCosto";
            TxbCosto.Size = new Size(115, 18);
            TxbCosto.TabIndex = 8;
            TxbCosto.TextAlign = HorizontalAlignment.Right;
            // 
            // LabelX6
            // 
            LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX6.BackColor = Color.Transparent;
            LabelX6.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, 0);
            LabelX6.AutoSize = true;
            LabelX6.Location = new Point(6, 73);
            LabelX6.Name = "LabelX6";
            LabelX6.Size = new Size(34, 16);
            LabelX6.TabIndex = 107;
            LabelX6.Text = "Costo";
            // 
            // TxbDescripcion
            // 
            TxbDescripcion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            TxbDescripcion.Border.PaddingBottom = 2;
            TxbDescripcion.Border.PaddingLeft = 4;
            TxbDescripcion.Border.PaddingRight = 4;
            TxbDescripcion.Border.PaddingTop = 2;
            TxbDescripcion.ButtonCustom.Image = My.Resources.Resources.Search10;
            TxbDescripcion.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            TxbDescripcion.Location = new Point(149, 40);
            TxbDescripcion.Name = "TxbDescripcion";
            TxbDescripcion.Size = new Size(423, 18);
            TxbDescripcion.TabIndex = 5;
            TxbDescripcion.TextAlign = HorizontalAlignment.Right;
            // 
            // LabelX3
            // 
            LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            LabelX3.BackColor = Color.Transparent;
            LabelX3.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, 0);
            LabelX3.AutoSize = true;
            LabelX3.Location = new Point(6, 42);
            LabelX3.Name = "LabelX3";
            LabelX3.Size = new Size(65, 16);
            LabelX3.TabIndex = 102;
            LabelX3.Text = "Descripción";
            // 
            // FrmAfiMantenimiento
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(594, 314);
            Controls.Add(GroupPanel1);
            Controls.Add(GroupPanel3);
            Controls.Add(Bar2);
            Controls.Add(RibbonControl2);
            EnableGlass = false;
            FlattenMDIBorder = false;
            MaximizeBox = false;
            MaximumSize = new Size(594, 315);
            MinimumSize = new Size(594, 315);
            Name = "FrmAfiMantenimiento";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Ingreso Mantenimiento";
            ((System.ComponentModel.ISupportInitialize)Bar2).EndInit();
            TabControlPanel1.ResumeLayout(false);
            GroupPanel3.ResumeLayout(false);
            GroupPanel3.PerformLayout();
            GroupPanel1.ResumeLayout(false);
            GroupPanel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)DtpFechaMant).EndInit();
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Every control property follows this shape: a private backing field and a setter marked
        /// Synchronized, which locks on this form instance while the field is replaced. Setters
        /// without handler logic only store the value.
        /// </summary>
        internal virtual DevComponents.DotNetBar.RibbonControl RibbonControl2
        {
            get { return _RibbonControl2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _RibbonControl2 = value; }
        }

        private DevComponents.DotNetBar.RibbonControl _RibbonControl2;
        internal virtual DevComponents.DotNetBar.Office2007StartButton Office2007StartButton2
        {
            get { return _Office2007StartButton2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Office2007StartButton2 = value; }
        }

        private DevComponents.DotNetBar.Office2007StartButton _Office2007StartButton2;
        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer5
        {
            get { return _ItemContainer5; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ItemContainer5 = value; }
        }

        private DevComponents.DotNetBar.ItemContainer _ItemContainer5;
        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer6
        {
            get { return _ItemContainer6; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ItemContainer6 = value; }
        }

        private DevComponents.DotNetBar.ItemContainer _ItemContainer6;
        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer7
        {
            get { return _ItemContainer7; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ItemContainer7 = value; }
        }

        private DevComponents.DotNetBar.ItemContainer _ItemContainer7;
        internal virtual DevComponents.DotNetBar.ButtonItem BtnNuevo
        {
            get { return _BtnNuevo; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A new delegate built from the same method and the same instance compares equal
                // to the one added earlier. This is why -= on the old button removes the handler
                // even though obj is a fresh object.
                System.EventHandler obj = new System.EventHandler(BtnNuevo_Click);
                if (_BtnNuevo != null)
                    _BtnNuevo.Click -= obj;
                // The order is detach from the old button, store the new one, then attach.
                // Replacing the button therefore never leaves the click handler on two buttons,
                // and assigning null only detaches.
                _BtnNuevo = value;
                if (_BtnNuevo != null)
                    _BtnNuevo.Click += obj;
            }
        }

        private DevComponents.DotNetBar.ButtonItem _BtnNuevo;
        internal virtual DevComponents.DotNetBar.ButtonItem BtnGuardar
        {
            get { return _BtnGuardar; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler obj = new System.EventHandler(BtnGuardar_Click);
                if (_BtnGuardar != null)
                    _BtnGuardar.Click -= obj;
                _BtnGuardar = value;
                if (_BtnGuardar != null)
                    _BtnGuardar.Click += obj;
            }
        }

        private DevComponents.DotNetBar.ButtonItem _BtnGuardar;
        internal virtual DevComponents.DotNetBar.ButtonItem BtnEliminar
        {
            get { return _BtnEliminar; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler obj = new System.EventHandler(BtnEliminar_Click);
                if (_BtnEliminar != null)
                    _BtnEliminar.Click -= obj;
                _BtnEliminar = value;
                if (_BtnEliminar != null)
                    _BtnEliminar.Click += obj;
            }
        }

        private DevComponents.DotNetBar.ButtonItem _BtnEliminar;
        internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer8
        {
            get { return _ItemContainer8; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ItemContainer8 = value; }
        }

        private DevComponents.DotNetBar.ItemContainer _ItemContainer8;
        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem23
        {
            get { return _ButtonItem23; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ButtonItem23 = value; }
        }

        private DevComponents.DotNetBar.ButtonItem _ButtonItem23;
        internal virtual DevComponents.DotNetBar.Bar Bar2
        {
            get { return _Bar2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Bar2 = value; }
        }

        private DevComponents.DotNetBar.Bar _Bar2;
        internal virtual DevComponents.DotNetBar.LabelItem lblInfo
        {
            get { return _lblInfo; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _lblInfo = value; }
        }

        private DevComponents.DotNetBar.LabelItem _lblInfo;
        internal virtual DevComponents.DotNetBar.LabelItem lblnombrefantasia
        {
            get { return _lblnombrefantasia; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _lblnombrefantasia = value; }
        }

        private DevComponents.DotNetBar.LabelItem _lblnombrefantasia;
        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel6
        {
            get { return _GroupPanel6; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _GroupPanel6 = value; }
        }

        private DevComponents.DotNetBar.Controls.GroupPanel _GroupPanel6;
        internal virtual DevComponents.DotNetBar.LabelX LabelX14
        {
            get { return _LabelX14; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX14 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX14;
        internal virtual System.Windows.Forms.TextBox TxtDireccion
        {
            get { return _TxtDireccion; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _TxtDireccion = value; }
        }

        private System.Windows.Forms.TextBox _TxtDireccion;
        internal virtual DevComponents.DotNetBar.LabelX LabelX13
        {
            get { return _LabelX13; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX13 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX13;
        internal virtual DevComponents.DotNetBar.LabelX LabelX12
        {
            get { return _LabelX12; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX12 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX12;
        internal virtual DevComponents.DotNetBar.LabelX LabelX11
        {
            get { return _LabelX11; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX11 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX11;
        internal virtual DevComponents.DotNetBar.LabelX LabelX9
        {
            get { return _LabelX9; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX9 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX9;
        internal virtual DevComponents.DotNetBar.LabelX LabelX22
        {
            get { return _LabelX22; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX22 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX22;
        internal virtual System.Windows.Forms.ComboBox cmbRegion
        {
            get { return _cmbRegion; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _cmbRegion = value; }
        }

        private System.Windows.Forms.ComboBox _cmbRegion;
        internal virtual System.Windows.Forms.ComboBox cmbComuna
        {
            get { return _cmbComuna; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _cmbComuna = value; }
        }

        private System.Windows.Forms.ComboBox _cmbComuna;
        internal virtual System.Windows.Forms.ComboBox cmbTipoActivo
        {
            get { return _cmbTipoActivo; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _cmbTipoActivo = value; }
        }

        private System.Windows.Forms.ComboBox _cmbTipoActivo;
        internal virtual System.Windows.Forms.ComboBox cmbCondicion
        {
            get { return _cmbCondicion; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _cmbCondicion = value; }
        }

        private System.Windows.Forms.ComboBox _cmbCondicion;
        internal virtual System.Windows.Forms.ComboBox cmbIdTipoBien
        {
            get { return _cmbIdTipoBien; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _cmbIdTipoBien = value; }
        }

        private System.Windows.Forms.ComboBox _cmbIdTipoBien;
        internal virtual DevComponents.DotNetBar.TabControlPanel TabControlPanel1
        {
            get { return _TabControlPanel1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _TabControlPanel1 = value; }
        }

        private DevComponents.DotNetBar.TabControlPanel _TabControlPanel1;
        internal virtual DevComponents.DotNetBar.TabItem TabItem3
        {
            get { return _TabItem3; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _TabItem3 = value; }
        }

        private DevComponents.DotNetBar.TabItem _TabItem3;
        internal virtual DevComponents.DotNetBar.ButtonItem BtnLimpiar
        {
            get { return _BtnLimpiar; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler obj = new System.EventHandler(BtnLimpiar_Click);
                if (_BtnLimpiar != null)
                    _BtnLimpiar.Click -= obj;
                _BtnLimpiar = value;
                if (_BtnLimpiar != null)
                    _BtnLimpiar.Click += obj;
            }
        }

        private DevComponents.DotNetBar.ButtonItem _BtnLimpiar;
        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel3
        {
            get { return _GroupPanel3; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _GroupPanel3 = value; }
        }

        private DevComponents.DotNetBar.Controls.GroupPanel _GroupPanel3;
        internal virtual DevComponents.DotNetBar.LabelX LabelX1
        {
            get { return _LabelX1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX1 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX1;
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbID
        {
            get { return _TxbID; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // TxbID carries two handlers, the search button click and KeyPress. Both are moved
                // together so the old text box keeps neither and the new one gets both.
                System.EventHandler obj = new System.EventHandler(TxbID_ButtonCustomClick);
                System.Windows.Forms.KeyPressEventHandler obj2 = new System.Windows.Forms.KeyPressEventHandler(TxbID_KeyPress);
                if (_TxbID != null)
                {
                    _TxbID.ButtonCustomClick -= obj;
                    _TxbID.KeyPress -= obj2;
                }
                _TxbID = value;
                if (_TxbID != null)
                {
                    _TxbID.ButtonCustomClick += obj;
                    _TxbID.KeyPress += obj2;
                }
            }
        }

        private DevComponents.DotNetBar.Controls.TextBoxX _TxbID;
        internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel1
        {
            get { return _GroupPanel1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _GroupPanel1 = value; }
        }

        private DevComponents.DotNetBar.Controls.GroupPanel _GroupPanel1;
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbCosto
        {
            get { return _TxbCosto; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Only KeyPress is wired for the cost box. Its ButtonCustom has an image but is
                // never made visible, so no custom-button handler is attached.
                System.Windows.Forms.KeyPressEventHandler obj = new System.Windows.Forms.KeyPressEventHandler(TxbCosto_KeyPress);
                if (_TxbCosto != null)
                    _TxbCosto.KeyPress -= obj;
                _TxbCosto = value;
                if (_TxbCosto != null)
                    _TxbCosto.KeyPress += obj;
            }
        }

        private DevComponents.DotNetBar.Controls.TextBoxX _TxbCosto;
        internal virtual DevComponents.DotNetBar.LabelX LabelX6
        {
            get { return _LabelX6; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX6 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX6;
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbDescripcion
        {
            get { return _TxbDescripcion; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _TxbDescripcion = value; }
        }

        private DevComponents.DotNetBar.Controls.TextBoxX _TxbDescripcion;
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbIDActivo
        {
            get { return _TxbIDActivo; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Same two-handler swap as TxbID: the search button and KeyPress move together to
                // the new asset ID box.
                System.EventHandler obj = new System.EventHandler(TxbIDActivo_ButtonCustomClick);
                System.Windows.Forms.KeyPressEventHandler obj2 = new System.Windows.Forms.KeyPressEventHandler(TxbIDActivo_KeyPress);
                if (_TxbIDActivo != null)
                {
                    _TxbIDActivo.ButtonCustomClick -= obj;
                    _TxbIDActivo.KeyPress -= obj2;
                }
                _TxbIDActivo = value;
                if (_TxbIDActivo != null)
                {
                    _TxbIDActivo.ButtonCustomClick += obj;
                    _TxbIDActivo.KeyPress += obj2;
                }
            }
        }

        private DevComponents.DotNetBar.Controls.TextBoxX _TxbIDActivo;
        internal virtual DevComponents.DotNetBar.LabelX LabelX5
        {
            get { return _LabelX5; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX5 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX5;
        internal virtual DevComponents.DotNetBar.LabelX LabelX3
        {
            get { return _LabelX3; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX3 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX3;
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbProveedor
        {
            get { return _TxbProveedor; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Same two-handler swap for the supplier code box, whose search button is visible
                // in the designer settings.
                System.EventHandler obj = new System.EventHandler(TxbProveedor_ButtonCustomClick);
                System.Windows.Forms.KeyPressEventHandler obj2 = new System.Windows.Forms.KeyPressEventHandler(TxbProveedor_KeyPress);
                if (_TxbProveedor != null)
                {
                    _TxbProveedor.ButtonCustomClick -= obj;
                    _TxbProveedor.KeyPress -= obj2;
                }
                _TxbProveedor = value;
                if (_TxbProveedor != null)
                {
                    _TxbProveedor.ButtonCustomClick += obj;
                    _TxbProveedor.KeyPress += obj2;
                }
            }
        }

        private DevComponents.DotNetBar.Controls.TextBoxX _TxbProveedor;
        internal virtual DevComponents.DotNetBar.LabelX LabelX21
        {
            get { return _LabelX21; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX21 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX21;
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbProveedorDesc
        {
            get { return _TxbProveedorDesc; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _TxbProveedorDesc = value; }
        }

        private DevComponents.DotNetBar.Controls.TextBoxX _TxbProveedorDesc;
        internal virtual DevComponents.DotNetBar.ButtonItem BtnImprimirVale
        {
            get { return _BtnImprimirVale; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _BtnImprimirVale = value; }
        }

        private DevComponents.DotNetBar.ButtonItem _BtnImprimirVale;
        internal virtual DevComponents.DotNetBar.LabelX LabelX4
        {
            get { return _LabelX4; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX4 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX4;
        internal virtual DevComponents.Editors.DateTimeAdv.DateTimeInput DtpFechaMant
        {
            get { return _DtpFechaMant; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _DtpFechaMant = value; }
        }

        private DevComponents.Editors.DateTimeAdv.DateTimeInput _DtpFechaMant;
        internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxbActivoDesc
        {
            get { return _TxbActivoDesc; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _TxbActivoDesc = value; }
        }

        private DevComponents.DotNetBar.Controls.TextBoxX _TxbActivoDesc;
        internal virtual System.Windows.Forms.RichTextBox TxbNotas
        {
            get { return _TxbNotas; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _TxbNotas = value; }
        }

        private System.Windows.Forms.RichTextBox _TxbNotas;
        internal virtual DevComponents.DotNetBar.LabelX LabelX10
        {
            get { return _LabelX10; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _LabelX10 = value; }
        }

        private DevComponents.DotNetBar.LabelX _LabelX10;

        private void FrmAfiMantenimiento_Load(object sender, EventArgs e)
        {
            // The trade name comes from the record held by the main menu form, is upper-cased, and
            // is wrapped in <b> tags so the status bar label shows it bold. This code is not
            // inside a try block, so a failure here propagates out of the Load handler.
            lblnombrefantasia.Text = "<b>" + My.MyProject.Forms.FrmMenuPrincipal.unRegistro.nombrefantasia.ToUpper() + "</b>";
            // Built once per form load from the shared connection string.
            parametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
        }

        #region "Botones"
        private void TxbID_ButtonCustomClick(object sender, EventArgs e)
        {
        }

        private void TxbIDActivo_ButtonCustomClick(object sender, EventArgs e)
        {
        }

        private void TxbProveedor_ButtonCustomClick(object sender, EventArgs e)
        {
        }
        #endregion

        private void BtnNuevo_Click(object sender, EventArgs e)
        {
        }

        private void BtnLimpiar_Click(object sender, EventArgs e)
        {
        }

        private void BtnGuardar_Click(object sender, EventArgs e)
        {
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
        }

        #region "Funciones Mantenimiento"
        private void Nuevo()
        {
            try
            {
                // "*" is the new-record marker that Grabar and Eliminar test for. Disabling the
                // box stops the user from overwriting it with a number.
                TxbID.Text = "*";
                TxbID.Enabled = false;
                TxbIDActivo.Text = "";
                TxbActivoDesc.Text = "";
                // DateAndTime.Now is the current local date and time, so a new record defaults to
                // today.
                DtpFechaMant.Value = DateAndTime.Now;
                TxbDescripcion.Text = "";
                TxbCosto.Text = "";
                TxbProveedor.Text = "";
                TxbProveedorDesc.Text = "";
                TxbNotas.Text = "";
                // Both buttons are re-enabled whatever state an earlier operation left them in.
                BtnGuardar.Enabled = true;
                BtnEliminar.Enabled = true;
                // Puts the caret in TxbID. The box was disabled two lines earlier, so in this
                // routine Select cannot give it input focus.
                TxbID.Select();
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
        }

        private void Limpiar()
        {
            try
            {
                // Unlike Nuevo, this empties TxbID and enables it, so the user can type the number
                // of an existing record to look up.
                TxbID.Text = "";
                TxbID.Enabled = true;
                TxbIDActivo.Text = "";
                TxbActivoDesc.Text = "";
                DtpFechaMant.Value = DateAndTime.Now;
                TxbDescripcion.Text = "";
                TxbCosto.Text = "";
                TxbProveedor.Text = "";
                TxbProveedorDesc.Text = "";
                TxbNotas.Text = "";
                BtnGuardar.Enabled = true;
                BtnEliminar.Enabled = true;
                TxbID.Select();
            }
            catch (Exception ex)
            {
                // Errors are reported to the user and not rethrown, so the caller continues with a
                // form that may be only partly cleared.
                MdlVariables.Alerta_Msgbox("Error al limpiar: " + ex.Message, "Alerta");
            }
        }

        private void Consulta()
        {
            try
            {
                // Only a non-empty value other than "*" is treated as a record number. Both
                // comparisons are evaluated because of the non-short-circuit &, which is harmless
                // here.
                if (TxbID.Text != "*" & !string.IsNullOrEmpty(TxbID.Text))
                {
                    var objMantencion = new ClsAfiMantenimiento();
                    // Non-numeric text such as "12a" makes Convert.ToInt32 throw a
                    // FormatException, which the catch below turns into the consult error message.
                    objMantencion.Id = Convert.ToInt32(TxbID.Text);
                    // The asset ID is reset to 0 before Leer, so a value left over from the new
                    // object cannot be mistaken for one read from storage.
                    objMantencion.IdActivo = 0;
                    // When Leer returns true, the fields of objMantencion are read back into the
                    // controls. When it returns false, the user is told the record does not exist.
                    if (objMantencion.Leer())
                    {
                        TxbIDActivo.Text = Convert.ToString(objMantencion.IdActivo);
                        // Obtener descripcion del activo
                        var objActivo = new ClsAfiBienes();
                        // The asset name is looked up separately by the loaded asset ID. If that
                        // lookup fails, TxbActivoDesc is not assigned.
                        objActivo.Id = objMantencion.IdActivo;
                        if (objActivo.Leer())
                            TxbActivoDesc.Text = objActivo.Nombre;
                        TxbDescripcion.Text = objMantencion.Descripcion;
                        // Costo goes through Convert.ToDecimal and then to text, so it is
                        // formatted with the current culture. For example, 1500.5 is shown as
                        // "1500,5" under a culture that uses a decimal comma.
                        TxbCosto.Text = Convert.ToString(Convert.ToDecimal(objMantencion.Costo));
                        TxbProveedor.Text = objMantencion.Proveedor;
                        // The stored supplier value is used as the customer key rutcte to find the
                        // display name, so the supplier box holds that key, not a name.
                        var objCliente = new Clientes(MdlVariables.StrCon);
                        objCliente.rutcte = objMantencion.Proveedor;
                        if (objCliente.Leer())
                            TxbProveedorDesc.Text = objCliente.nomcte;
                        TxbNotas.Text = objMantencion.Notas;
                    }
                    else
                    {
                        MdlVariables.Alerta_Msgbox("Movimiento no Existe", "Alerta");
                        // Focus goes back to the ID box so the user can type another number.
                        TxbID.Focus();
                    }
                }
                else
                {
                    // An empty or "*" entry switches the form to new-record mode, the same state
                    // Nuevo produces for TxbID.
                    TxbID.Text = "*";
                    TxbID.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox("Error al comprobar Mantenimiento: " + ex.Message, "Error al consultar Mantenimiento");
            }
        }

        private bool Grabar()
        {
            try
            {
                var objMantencion = new ClsAfiMantenimiento();
                bool NuevoCodigo = false;
                // The ID box selects the action. "*" asks for a fresh Id and marks NuevoCodigo, a
                // number updates that Id, and empty aborts with a message.
                if (TxbID.Text == "*")
                {
                    // The Id for a new record is whatever ObtenerUltimoId returns on this object.
                    // It is assigned before any field is copied, so the save sees the complete
                    // record.
                    objMantencion.Id = objMantencion.ObtenerUltimoId();
                    NuevoCodigo = true;
                }
                else if (!string.IsNullOrEmpty(TxbID.Text))
                    objMantencion.Id = Convert.ToInt32(TxbID.Text);
                else
                {
                    MdlVariables.Alerta_Msgbox("El campo ID está vacío.", "Alerta");
                    return false;
                }

                // Validar is not called here, so callers needing the field checks run it first. An
                // empty or non-numeric asset ID throws a FormatException that the catch reports.
                objMantencion.IdActivo = Convert.ToInt32(TxbIDActivo.Text);
                // Takes the picker's Value as is, including the time of day set by Nuevo or
                // Limpiar.
                objMantencion.FechaMantenimiento = DtpFechaMant.Value;
                objMantencion.Descripcion = TxbDescripcion.Text;
                // Parsed with the current culture. For example, "1.500" becomes 1500 where the dot
                // is a group separator and 1.5 where it is the decimal point. Text that does not
                // parse throws and lands in the catch.
                objMantencion.Costo = Convert.ToDecimal(TxbCosto.Text);
                objMantencion.Proveedor = TxbProveedor.Text;
                objMantencion.Notas = TxbNotas.Text;

                // The result of the data class's Grabar decides both the message shown and the
                // value returned to the caller.
                if (objMantencion.Grabar())
                {
                    MdlVariables.Info_Msgbox("Mantenimiento grabado con exito", "Información");
                    return true;
                }
                else
                {
                    MdlVariables.Alerta_Msgbox("Error al grabar Mantenimiento", "Alerta");
                    return false;
                }
            }
            catch (Exception ex)
            {
                // Any exception during conversion or saving is shown to the user and reported as
                // false, so callers get a bool, not an exception.
                MdlVariables.Alerta_Msgbox("Error al grabar Mantenimiento: " + ex.Message, "Error al grabar Mantenimiento");
                return false;
            }
        }

        private bool Validar()
        {
            try
            {
                // Checks run in a fixed order and stop at the first empty field, so only one
                // message is shown per call. Only exact emptiness is rejected, so a single space
                // passes.
                if (TxbIDActivo.Text == "")
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar un Activo", "Alerta");
                    return false;
                }

                if (TxbDescripcion.Text == "")
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar una Descripcion de Origen", "Alerta");
                    return false;
                }

                // Only presence is checked. Text such as "abc" passes here and fails later when
                // Grabar converts it to decimal.
                if (TxbCosto.Text == "")
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar una Costo de Destino", "Alerta");
                    return false;
                }

                if (TxbProveedor.Text == "")
                {
                    MdlVariables.Alerta_Msgbox("Debe ingresar un Proveedor", "Alerta");
                    return false;
                }

                return true;
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox("Error al validar datos: " + ex.Message, "Alerta");
                return false;
            }
        }

        private bool Eliminar()
        {
            try
            {
                // Deletion is attempted only for a real record number, so a new record marked "*"
                // or an empty box does nothing.
                if (TxbID.Text != "*" && !string.IsNullOrEmpty(TxbID.Text))
                {
                    var objEliminar = new ClsAfiMantenimiento();
                    objEliminar.Id = Convert.ToInt32(TxbID.Text);
                    if (objEliminar.Eliminar())
                    {
                        MdlVariables.Info_Msgbox("Mantenimiento Eliminado correctamente", "Información");
                        // After a successful delete the form is reset for entering another ID.
                        Limpiar();
                    }
                    else
                    {
                        MdlVariables.Alerta_Msgbox("Mantenimiento no se pudo eliminar", "Alerta");
                    }
                }
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox("Error al Elimiar Mantenimiento: " + ex.Message, "Error al Eliminar");
            }

            return false;
        }
        #endregion

        #region "KeyPress"
        private void TxbID_KeyPress(object sender, KeyPressEventArgs e)
        {
        }

        private void TxbIDActivo_KeyPress(object sender, KeyPressEventArgs e)
        {
        }

        private void TxbCosto_KeyPress(object sender, KeyPressEventArgs e)
        {
        }

        private void TxbProveedor_KeyPress(object sender, KeyPressEventArgs e)
        {
        }
        #endregion
    }
}
