using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad;

public partial class FrmCuentasCorrientes : DevComponents.DotNetBar.Office2007RibbonForm
{
    //NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    //Puede modificarse usando el Diseñador de Windows Forms.  
    //No lo modifique con el editor de código.
    [DebuggerStepThrough()]
    private void InitializeComponent()
    {
        components = new System.ComponentModel.Container();
        DataGridViewCellStyle dataGridViewCellStyle1 = new DataGridViewCellStyle();
        DataGridViewCellStyle DataGridViewCellStyle2 = new DataGridViewCellStyle();
        DataGridViewCellStyle DataGridViewCellStyle3 = new DataGridViewCellStyle();
        DataGridViewCellStyle dataGridViewCellStyle4 = new DataGridViewCellStyle();
        DataGridViewCellStyle DataGridViewCellStyle5 = new DataGridViewCellStyle();
        DataGridViewCellStyle DataGridViewCellStyle6 = new DataGridViewCellStyle();
        System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmCuentasCorrientes));
        TxtGircte = new System.Windows.Forms.TextBox();
        CmbComcte = new System.Windows.Forms.ComboBox();
        txtFoncte2 = new System.Windows.Forms.TextBox();
        txtFaxcte1 = new System.Windows.Forms.TextBox();
        txtFoncte1 = new System.Windows.Forms.TextBox();
        txtEmacte = new System.Windows.Forms.TextBox();
        txtDircte = new System.Windows.Forms.TextBox();
        txtNomcte = new System.Windows.Forms.TextBox();
        GroupPanel1 = new DevComponents.DotNetBar.Controls.GroupPanel();
        LabelX1 = new DevComponents.DotNetBar.LabelX();
        txtCodigoCte = new DevComponents.DotNetBar.Controls.TextBoxX();
        LabelX2 = new DevComponents.DotNetBar.LabelX();
        txtNumLegalCte = new DevComponents.DotNetBar.Controls.TextBoxX();
        txtDigcte = new DevComponents.DotNetBar.Controls.TextBoxX();
        LabelX3 = new DevComponents.DotNetBar.LabelX();
        DTPFecing = new System.Windows.Forms.DateTimePicker();
        TabControl2 = new DevComponents.DotNetBar.TabControl();
        TabControlPanel1 = new DevComponents.DotNetBar.TabControlPanel();
        GroupPanel = new DevComponents.DotNetBar.Controls.GroupPanel();
        CmbCorregimiento = new System.Windows.Forms.ComboBox();
        LabelX38 = new DevComponents.DotNetBar.LabelX();
        CmbTipoPersona = new System.Windows.Forms.ComboBox();
        chNacionalidad = new System.Windows.Forms.CheckBox();
        CmbPais = new System.Windows.Forms.ComboBox();
        LabelX37 = new DevComponents.DotNetBar.LabelX();
        cmbResponsablePostVenta = new System.Windows.Forms.ComboBox();
        LabelX13 = new DevComponents.DotNetBar.LabelX();
        chxExento = new System.Windows.Forms.CheckBox();
        chkNoAprobacion = new System.Windows.Forms.CheckBox();
        LabelX19 = new DevComponents.DotNetBar.LabelX();
        TxtPlapagProv = new System.Windows.Forms.NumericUpDown();
        LabelX23 = new DevComponents.DotNetBar.LabelX();
        TxtPlapag = new System.Windows.Forms.NumericUpDown();
        LabelX24 = new DevComponents.DotNetBar.LabelX();
        LabelX25 = new DevComponents.DotNetBar.LabelX();
        LabelX11 = new DevComponents.DotNetBar.LabelX();
        LabelX10 = new DevComponents.DotNetBar.LabelX();
        cmbTipoCuenta = new System.Windows.Forms.ComboBox();
        txtComent = new System.Windows.Forms.TextBox();
        CmbCodcen = new System.Windows.Forms.ComboBox();
        LabelX12 = new DevComponents.DotNetBar.LabelX();
        LblDescCuenta = new DevComponents.DotNetBar.LabelX();
        TxtCtaContable = new DevComponents.DotNetBar.Controls.TextBoxX();
        LabelX20 = new DevComponents.DotNetBar.LabelX();
        LabelX22 = new DevComponents.DotNetBar.LabelX();
        TxtRegion = new System.Windows.Forms.TextBox();
        TxtCiudad = new System.Windows.Forms.TextBox();
        LabelX7 = new DevComponents.DotNetBar.LabelX();
        LabelX4 = new DevComponents.DotNetBar.LabelX();
        LabelX15 = new DevComponents.DotNetBar.LabelX();
        LabelX16 = new DevComponents.DotNetBar.LabelX();
        LabelX8 = new DevComponents.DotNetBar.LabelX();
        LabelX17 = new DevComponents.DotNetBar.LabelX();
        LabelX14 = new DevComponents.DotNetBar.LabelX();
        LabelX9 = new DevComponents.DotNetBar.LabelX();
        LabelX6 = new DevComponents.DotNetBar.LabelX();
        LabelX5 = new DevComponents.DotNetBar.LabelX();
        txtNomFantasia = new System.Windows.Forms.TextBox();
        TabItem1 = new DevComponents.DotNetBar.TabItem(components);
        TabControlPanel3 = new DevComponents.DotNetBar.TabControlPanel();
        TabControlPanel7 = new DevComponents.DotNetBar.TabControlPanel();
        GroupPanel2 = new DevComponents.DotNetBar.Controls.GroupPanel();
        LabelX33 = new DevComponents.DotNetBar.LabelX();
        TxtDirDespacho = new System.Windows.Forms.TextBox();
        LabelX35 = new DevComponents.DotNetBar.LabelX();
        CmbComDespacho = new System.Windows.Forms.ComboBox();
        LabelX36 = new DevComponents.DotNetBar.LabelX();
        TxtCodDespacho = new System.Windows.Forms.TextBox();
        CmbCiuDespacho = new System.Windows.Forms.ComboBox();
        TxtRegionDespacho = new System.Windows.Forms.TextBox();
        LabelX34 = new DevComponents.DotNetBar.LabelX();
        TxtCiudadDespacho = new System.Windows.Forms.TextBox();
        btnGuardaDirDesp = new DevComponents.DotNetBar.ButtonX();
        btnEliminaDirDesp = new DevComponents.DotNetBar.ButtonX();
        btnNuevaDirDesp = new DevComponents.DotNetBar.ButtonX();
        DGVDespachos = new DevComponents.DotNetBar.Controls.DataGridViewX();
        TabItem3 = new DevComponents.DotNetBar.TabItem(components);
        TabControlPanel2 = new DevComponents.DotNetBar.TabControlPanel();
        TabControlPanel6 = new DevComponents.DotNetBar.TabControlPanel();
        GroupPanel7 = new DevComponents.DotNetBar.Controls.GroupPanel();
        LabelX29 = new DevComponents.DotNetBar.LabelX();
        TxtCodsuc = new DevComponents.Editors.IntegerInput();
        LabelX27 = new DevComponents.DotNetBar.LabelX();
        TxtNomsuc = new System.Windows.Forms.TextBox();
        TxtCiudadSuc = new System.Windows.Forms.TextBox();
        CmbComsuc = new System.Windows.Forms.ComboBox();
        TxtFonsuc = new System.Windows.Forms.TextBox();
        LabelX31 = new DevComponents.DotNetBar.LabelX();
        LabelX32 = new DevComponents.DotNetBar.LabelX();
        TxtFaxsuc = new System.Windows.Forms.TextBox();
        LabelX30 = new DevComponents.DotNetBar.LabelX();
        LabelX18 = new DevComponents.DotNetBar.LabelX();
        LabelX26 = new DevComponents.DotNetBar.LabelX();
        TxtDirsuc = new System.Windows.Forms.TextBox();
        TxtRegionSuc = new System.Windows.Forms.TextBox();
        LabelX21 = new DevComponents.DotNetBar.LabelX();
        btnGuardaSuc = new DevComponents.DotNetBar.ButtonX();
        btnEliminaSuc = new DevComponents.DotNetBar.ButtonX();
        btnNuevaSuc = new DevComponents.DotNetBar.ButtonX();
        dgvContactos = new DevComponents.DotNetBar.Controls.DataGridViewX();
        LabelX28 = new DevComponents.DotNetBar.LabelX();
        TabItem2 = new DevComponents.DotNetBar.TabItem(components);
        ElementStyle4 = new DevComponents.DotNetBar.ElementStyle();
        ElementStyle3 = new DevComponents.DotNetBar.ElementStyle();
        ElementStyle1 = new DevComponents.DotNetBar.ElementStyle();
        RibbonControl2 = new DevComponents.DotNetBar.RibbonControl();
        Office2007StartButton2 = new DevComponents.DotNetBar.Office2007StartButton();
        ItemContainer5 = new DevComponents.DotNetBar.ItemContainer();
        ItemContainer6 = new DevComponents.DotNetBar.ItemContainer();
        ItemContainer7 = new DevComponents.DotNetBar.ItemContainer();
        ButtonItem3 = new DevComponents.DotNetBar.ButtonItem();
        BtnLimpiar = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem8 = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem10 = new DevComponents.DotNetBar.ButtonItem();
        btnListadoClientes = new DevComponents.DotNetBar.ButtonItem();
        btnListadoProveedores = new DevComponents.DotNetBar.ButtonItem();
        btnListadoEmpleados = new DevComponents.DotNetBar.ButtonItem();
        btnListadoHonorarios = new DevComponents.DotNetBar.ButtonItem();
        btnListadoUniversales = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem14 = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem2 = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem13 = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem11 = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem12 = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem9 = new DevComponents.DotNetBar.ButtonItem();
        ItemContainer8 = new DevComponents.DotNetBar.ItemContainer();
        ButtonItem18 = new DevComponents.DotNetBar.ButtonItem();
        ButtonX2 = new DevComponents.DotNetBar.ButtonX();
        ButtonX1 = new DevComponents.DotNetBar.ButtonX();
        ElementStyle2 = new DevComponents.DotNetBar.ElementStyle();
        Highlighter1 = new DevComponents.DotNetBar.Validator.Highlighter();
        ButtonItem1 = new DevComponents.DotNetBar.ButtonItem();
        Btn_Agrega_Region = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem4 = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem5 = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem6 = new DevComponents.DotNetBar.ButtonItem();
        ButtonItem7 = new DevComponents.DotNetBar.ButtonItem();
        dgvdetalle = new System.Windows.Forms.DataGridView();
        Bar2 = new DevComponents.DotNetBar.Bar();
        LabelItem2 = new DevComponents.DotNetBar.LabelItem();
        lblnombrefantasia = new DevComponents.DotNetBar.LabelItem();

        GroupPanel1.SuspendLayout();
        ((ISupportInitialize)TabControl2).BeginInit();
        TabControl2.SuspendLayout();
        TabControlPanel1.SuspendLayout();
        GroupPanel.SuspendLayout();
        ((ISupportInitialize)TxtPlapagProv).BeginInit();
        ((ISupportInitialize)TxtPlapag).BeginInit();
        TabControlPanel3.SuspendLayout();
        TabControlPanel7.SuspendLayout();
        GroupPanel2.SuspendLayout();
        ((ISupportInitialize)DGVDespachos).BeginInit();
        TabControlPanel2.SuspendLayout();
        TabControlPanel6.SuspendLayout();
        GroupPanel7.SuspendLayout();
        ((ISupportInitialize)TxtCodsuc).BeginInit();
        ((ISupportInitialize)dgvContactos).BeginInit();
        ((ISupportInitialize)dgvdetalle).BeginInit();
        ((ISupportInitialize)Bar2).BeginInit();
        SuspendLayout();
        // 
        // TxtGircte
        // 
        TxtGircte.CharacterCasing = CharacterCasing.Upper;
        Highlighter1.SetHighlightOnFocus(TxtGircte, true);
        TxtGircte.Location = new Point(98, 109);
        TxtGircte.MaxLength = 50;
        TxtGircte.Name = "TxtGircte";
        TxtGircte.Size = new Size(462, 20);
        TxtGircte.TabIndex = 3;
        // 
        // CmbComcte
        // 
        CmbComcte.AutoCompleteSource = AutoCompleteSource.ListItems;
        CmbComcte.DropDownStyle = ComboBoxStyle.Simple;
        CmbComcte.FormattingEnabled = true;
        Highlighter1.SetHighlightOnFocus(CmbComcte, true);
        CmbComcte.Location = new Point(98, 161);
        CmbComcte.Name = "CmbComcte";
        CmbComcte.Size = new Size(264, 21);
        CmbComcte.TabIndex = 5;
        // 
        // txtFoncte2
        // 
        Highlighter1.SetHighlightOnFocus(txtFoncte2, true);
        txtFoncte2.Location = new Point(264, 267);
        txtFoncte2.Name = "txtFoncte2";
        txtFoncte2.Size = new Size(98, 20);
        txtFoncte2.TabIndex = 9;
        // 
        // txtFaxcte1
        // 
        txtFaxcte1.Location = new Point(395, 267);
        txtFaxcte1.Name = "txtFaxcte1";
        txtFaxcte1.Size = new Size(95, 20);
        txtFaxcte1.TabIndex = 10;
        // 
        // txtFoncte1
        // 
        Highlighter1.SetHighlightOnFocus(txtFoncte1, true);
        txtFoncte1.Location = new Point(98, 267);
        txtFoncte1.Name = "txtFoncte1";
        txtFoncte1.Size = new Size(93, 20);
        txtFoncte1.TabIndex = 8;
        // 
        // txtEmacte
        // 
        txtEmacte.CharacterCasing = CharacterCasing.Lower;
        Highlighter1.SetHighlightOnFocus(txtEmacte, true);
        txtEmacte.Location = new Point(98, 293);
        txtEmacte.Name = "txtEmacte";
        txtEmacte.Size = new Size(462, 20);
        txtEmacte.TabIndex = 11;
        // 
        // txtDircte
        // 
        txtDircte.CharacterCasing = CharacterCasing.Upper;
        Highlighter1.SetHighlightOnFocus(txtDircte, true);
        txtDircte.Location = new Point(98, 135);
        txtDircte.MaxLength = 50;
        txtDircte.Name = "txtDircte";
        txtDircte.Size = new Size(462, 20);
        txtDircte.TabIndex = 4;
        // 
        // txtNomcte
        // 
        txtNomcte.CharacterCasing = CharacterCasing.Upper;
        Highlighter1.SetHighlightOnFocus(txtNomcte, true);
        txtNomcte.Location = new Point(98, 57);
        txtNomcte.MaxLength = 50;
        txtNomcte.Name = "txtNomcte";
        txtNomcte.Size = new Size(463, 20);
        txtNomcte.TabIndex = 1;
        // 
        // GroupPanel1
        // 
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
        GroupPanel1.CanvasColor = SystemColors.Control;
        GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
        GroupPanel1.Controls.Add(LabelX1);
        GroupPanel1.Controls.Add(txtCodigoCte);
        GroupPanel1.Controls.Add(LabelX2);
        GroupPanel1.Controls.Add(txtNumLegalCte);
        GroupPanel1.Controls.Add(txtDigcte);
        GroupPanel1.Controls.Add(LabelX3);
        GroupPanel1.Controls.Add(DTPFecing);
        GroupPanel1.IsShadowEnabled = true;
        GroupPanel1.Location = new Point(4, 55);
        GroupPanel1.Name = "GroupPanel1";
        GroupPanel1.Size = new Size(597, 34);
        GroupPanel1.TabIndex = 0;
        // 
        // LabelX1
        // 
        LabelX1.AutoSize = true;
        LabelX1.BackColor = Color.Transparent;
        LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX1.Font = new Font("Microsoft Sans Serif", 9.0f, FontStyle.Regular, GraphicsUnit.Point, 0);
        LabelX1.Location = new Point(280, 6);
        LabelX1.Name = "LabelX1";
        LabelX1.Size = new Size(41, 16);
        LabelX1.TabIndex = 52;
        LabelX1.Text = "Código";
        // 
        // txtCodigoCte
        // 
        txtCodigoCte.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        txtCodigoCte.Font = new Font("Microsoft Sans Serif", 10.2f, FontStyle.Regular, GraphicsUnit.Point, 0);
        txtCodigoCte.Location = new Point(327, 6);
        txtCodigoCte.Name = "txtCodigoCte";
        txtCodigoCte.Size = new Size(87, 17);
        txtCodigoCte.TabIndex = 49;
        txtCodigoCte.TextAlign = HorizontalAlignment.Right;
        // 
        // LabelX2
        // 
        LabelX2.AutoSize = true;
        LabelX2.BackColor = Color.Transparent;
        LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX2.Font = new Font("Microsoft Sans Serif", 9.0f, FontStyle.Regular, GraphicsUnit.Point, 0);
        LabelX2.Location = new Point(8, 6);
        LabelX2.Name = "LabelX2";
        LabelX2.Size = new Size(64, 16);
        LabelX2.TabIndex = 53;
        LabelX2.Text = "Num. Legal";
        // 
        // txtNumLegalCte
        // 
        txtNumLegalCte.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        txtNumLegalCte.Font = new Font("Microsoft Sans Serif", 10.2f, FontStyle.Regular, GraphicsUnit.Point, 0);
        txtNumLegalCte.Location = new Point(78, 6);
        txtNumLegalCte.Name = "txtNumLegalCte";
        txtNumLegalCte.Size = new Size(140, 17);
        txtNumLegalCte.TabIndex = 47;
        // 
        // txtDigcte
        // 
        txtDigcte.Border.Class = "TextBoxBorder";
        txtDigcte.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        txtDigcte.ButtonCustom.Image = My.Resources.Resources.Search16;
        txtDigcte.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F4;
        txtDigcte.ButtonCustom.Visible = true;
        txtDigcte.Font = new Font("Microsoft Sans Serif", 10.2f, FontStyle.Regular, GraphicsUnit.Point, 0);
        txtDigcte.ForeColor = SystemColors.ControlText;
        txtDigcte.Location = new Point(224, 3);
        txtDigcte.MinimumSize = new Size(45, 4);
        txtDigcte.Name = "txtDigcte";
        txtDigcte.Size = new Size(45, 23);
        txtDigcte.TabIndex = 48;
        txtDigcte.Text = "k";
        // 
        // LabelX3
        // 
        LabelX3.AutoSize = true;
        LabelX3.BackColor = Color.Transparent;
        LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX3.Font = new Font("Microsoft Sans Serif", 9.0f, FontStyle.Regular, GraphicsUnit.Point, 0);
        LabelX3.Location = new Point(425, 6);
        LabelX3.Name = "LabelX3";
        LabelX3.Size = new Size(56, 16);
        LabelX3.TabIndex = 50;
        LabelX3.Text = "F. Ingreso";
        // 
        // DTPFecing
        // 
        DTPFecing.Font = new Font("Microsoft Sans Serif", 7.8f, FontStyle.Regular, GraphicsUnit.Point, 0);
        DTPFecing.Format = DateTimePickerFormat.Short;
        DTPFecing.Location = new Point(487, 6);
        DTPFecing.Name = "DTPFecing";
        DTPFecing.Size = new Size(86, 19);
        DTPFecing.TabIndex = 51;
        // 
        // TabControl2
        // 
        TabControl2.BackColor = Color.Transparent;
        TabControl2.CanReorderTabs = false;
        TabControl2.CloseButtonPosition = DevComponents.DotNetBar.eTabCloseButtonPosition.Right;
        TabControl2.ColorScheme.TabBackground = Color.Transparent;
        TabControl2.ColorScheme.TabBackground2 = Color.Transparent;
        TabControl2.ColorScheme.TabItemBackgroundColorBlend.AddRange(new DevComponents.DotNetBar.BackgroundColorBlend[] { new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(215, 230, 249), 0f), new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(199, 220, 248), 0.45f), new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(179, 208, 245), 0.45f), new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(215, 229, 247), 1f) });
        TabControl2.ColorScheme.TabItemHotBackgroundColorBlend.AddRange(new DevComponents.DotNetBar.BackgroundColorBlend[] { new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(255, 253, 235), 0f), new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(255, 236, 168), 0.45f), new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(255, 218, 89), 0.45f), new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(255, 230, 141), 1f) });
        TabControl2.ColorScheme.TabItemSelectedBackgroundColorBlend.AddRange(new DevComponents.DotNetBar.BackgroundColorBlend[] { new DevComponents.DotNetBar.BackgroundColorBlend(Color.White, 0f), new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(253, 253, 254), 0.45f), new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(253, 253, 254), 0.45f), new DevComponents.DotNetBar.BackgroundColorBlend(Color.FromArgb(253, 253, 254), 1f) });
        TabControl2.Controls.Add(TabControlPanel1);
        TabControl2.Controls.Add(TabControlPanel3);
        TabControl2.Controls.Add(TabControlPanel2);
        TabControl2.FixedTabSize = new Size(170, 20);
        TabControl2.Location = new Point(8, 109);
        TabControl2.Name = "TabControl2";
        TabControl2.SelectedTabFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold);
        TabControl2.SelectedTabIndex = 0;
        TabControl2.Size = new Size(600, 537);
        TabControl2.Style = DevComponents.DotNetBar.eTabStripStyle.SimulatedTheme;
        TabControl2.TabIndex = 1;
        TabControl2.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox;
        TabControl2.Tabs.Add(TabItem1);
        TabControl2.Tabs.Add(TabItem2);
        TabControl2.Tabs.Add(TabItem3);
        TabControl2.Text = "TabControl2";
        // 
        // TabControlPanel1
        // 
        TabControlPanel1.Controls.Add(GroupPanel);
        TabControlPanel1.Dock = DockStyle.Fill;
        TabControlPanel1.Location = new Point(0, 23);
        TabControlPanel1.Name = "TabControlPanel1";
        TabControlPanel1.Padding = new Padding(1);
        TabControlPanel1.Size = new Size(600, 514);
        TabControlPanel1.Style.BackColor1.Color = Color.FromArgb(194, 217, 247);
        TabControlPanel1.Style.BackColor2.Color = Color.FromArgb(194, 217, 247);
        TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
        TabControlPanel1.Style.BorderColor.Color = Color.FromArgb(172, 168, 153);
        TabControlPanel1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right | DevComponents.DotNetBar.eBorderSide.Bottom;
        TabControlPanel1.Style.GradientAngle = 90;
        TabControlPanel1.TabIndex = 2;
        TabControlPanel1.TabItem = TabItem1;
        TabControlPanel1.UseCustomStyle = true;
        // 
        // GroupPanel
        // 
        GroupPanel.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
        GroupPanel.Style.BackColorGradientAngle = 90;
        GroupPanel.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
        GroupPanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel.Style.BorderBottomWidth = 1;
        GroupPanel.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
        GroupPanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel.Style.BorderLeftWidth = 1;
        GroupPanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel.Style.BorderRightWidth = 1;
        GroupPanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel.Style.BorderTopWidth = 1;
        GroupPanel.Style.CornerDiameter = 4;
        GroupPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
        GroupPanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
        GroupPanel.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
        GroupPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
        GroupPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        GroupPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        GroupPanel.CanvasColor = SystemColors.Control;
        GroupPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
        GroupPanel.Controls.Add(CmbCorregimiento);
        GroupPanel.Controls.Add(LabelX38);
        GroupPanel.Controls.Add(CmbTipoPersona);
        GroupPanel.Controls.Add(chNacionalidad);
        GroupPanel.Controls.Add(CmbPais);
        GroupPanel.Controls.Add(LabelX37);
        GroupPanel.Controls.Add(cmbResponsablePostVenta);
        GroupPanel.Controls.Add(LabelX13);
        GroupPanel.Controls.Add(chxExento);
        GroupPanel.Controls.Add(chkNoAprobacion);
        GroupPanel.Controls.Add(LabelX19);
        GroupPanel.Controls.Add(TxtPlapagProv);
        GroupPanel.Controls.Add(LabelX23);
        GroupPanel.Controls.Add(TxtPlapag);
        GroupPanel.Controls.Add(LabelX24);
        GroupPanel.Controls.Add(LabelX25);
        GroupPanel.Controls.Add(LabelX11);
        GroupPanel.Controls.Add(LabelX10);
        GroupPanel.Controls.Add(cmbTipoCuenta);
        GroupPanel.Controls.Add(txtComent);
        GroupPanel.Controls.Add(CmbCodcen);
        GroupPanel.Controls.Add(LabelX12);
        GroupPanel.Controls.Add(LblDescCuenta);
        GroupPanel.Controls.Add(TxtCtaContable);
        GroupPanel.Controls.Add(LabelX20);
        GroupPanel.Controls.Add(LabelX22);
        GroupPanel.Controls.Add(TxtRegion);
        GroupPanel.Controls.Add(TxtCiudad);
        GroupPanel.Controls.Add(LabelX7);
        GroupPanel.Controls.Add(LabelX4);
        GroupPanel.Controls.Add(LabelX15);
        GroupPanel.Controls.Add(txtFoncte2);
        GroupPanel.Controls.Add(LabelX16);
        GroupPanel.Controls.Add(LabelX8);
        GroupPanel.Controls.Add(CmbComcte);
        GroupPanel.Controls.Add(LabelX17);
        GroupPanel.Controls.Add(txtFaxcte1);
        GroupPanel.Controls.Add(txtFoncte1);
        GroupPanel.Controls.Add(LabelX14);
        GroupPanel.Controls.Add(LabelX9);
        GroupPanel.Controls.Add(txtEmacte);
        GroupPanel.Controls.Add(TxtGircte);
        GroupPanel.Controls.Add(txtDircte);
        GroupPanel.Controls.Add(LabelX6);
        GroupPanel.Controls.Add(LabelX5);
        GroupPanel.Controls.Add(txtNomFantasia);
        GroupPanel.Controls.Add(txtNomcte);
        GroupPanel.IsShadowEnabled = true;
        GroupPanel.Location = new Point(12, 8);
        GroupPanel.Name = "GroupPanel";
        GroupPanel.Size = new Size(576, 490);
        GroupPanel.TabIndex = 4;
        // 
        // CmbCorregimiento
        // 
        CmbCorregimiento.AutoCompleteSource = AutoCompleteSource.ListItems;
        CmbCorregimiento.DropDownStyle = ComboBoxStyle.Simple;
        CmbCorregimiento.FormattingEnabled = true;
        Highlighter1.SetHighlightOnFocus(CmbCorregimiento, true);
        CmbCorregimiento.Location = new Point(98, 214);
        CmbCorregimiento.Name = "CmbCorregimiento";
        CmbCorregimiento.Size = new Size(264, 21);
        CmbCorregimiento.TabIndex = 143;
        CmbCorregimiento.Visible = false;
        // 
        // LabelX38
        // 
        LabelX38.AutoSize = true;
        LabelX38.BackColor = Color.Transparent;
        LabelX38.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX38.Location = new Point(3, 33);
        LabelX38.Name = "LabelX38";
        LabelX38.Size = new Size(68, 15);
        LabelX38.TabIndex = 142;
        LabelX38.Text = "Tipo Persona";
        // 
        // CmbTipoPersona
        // 
        CmbTipoPersona.DropDownStyle = ComboBoxStyle.DropDownList;
        CmbTipoPersona.FormattingEnabled = true;
        CmbTipoPersona.Items.AddRange(new object[] { "JURÍDICA", "NATURAL" });
        CmbTipoPersona.Location = new Point(98, 30);
        CmbTipoPersona.Name = "CmbTipoPersona";
        CmbTipoPersona.Size = new Size(160, 21);
        CmbTipoPersona.TabIndex = 141;
        // 
        // chNacionalidad
        // 
        chNacionalidad.AutoSize = true;
        chNacionalidad.BackColor = Color.Transparent;
        chNacionalidad.Checked = true;
        chNacionalidad.CheckState = CheckState.Checked;
        chNacionalidad.Location = new Point(367, 242);
        chNacionalidad.Margin = new Padding(2);
        chNacionalidad.Name = "chNacionalidad";
        chNacionalidad.Size = new Size(99, 17);
        chNacionalidad.TabIndex = 140;
        chNacionalidad.Text = "Pais bloqueado";
        chNacionalidad.UseVisualStyleBackColor = false;
        // 
        // CmbPais
        // 
        CmbPais.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
        CmbPais.AutoCompleteSource = AutoCompleteSource.ListItems;
        CmbPais.DropDownStyle = ComboBoxStyle.DropDownList;
        CmbPais.Enabled = false;
        CmbPais.FormattingEnabled = true;
        Highlighter1.SetHighlightOnFocus(CmbPais, true);
        CmbPais.Items.AddRange(new object[] { "Chile" });
        CmbPais.Location = new Point(98, 240);
        CmbPais.Name = "CmbPais";
        CmbPais.Size = new Size(264, 21);
        CmbPais.TabIndex = 138;
        // 
        // LabelX37
        // 
        LabelX37.AutoSize = true;
        LabelX37.BackColor = Color.Transparent;
        LabelX37.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX37.Location = new Point(3, 243);
        LabelX37.Name = "LabelX37";
        LabelX37.Size = new Size(60, 15);
        LabelX37.TabIndex = 139;
        LabelX37.Text = "País Origen";
        // 
        // cmbResponsablePostVenta
        // 
        cmbResponsablePostVenta.DropDownStyle = ComboBoxStyle.DropDownList;
        cmbResponsablePostVenta.FormattingEnabled = true;
        cmbResponsablePostVenta.Location = new Point(98, 374);
        cmbResponsablePostVenta.Name = "cmbResponsablePostVenta";
        cmbResponsablePostVenta.Size = new Size(201, 21);
        cmbResponsablePostVenta.TabIndex = 136;
        // 
        // LabelX13
        // 
        LabelX13.BackColor = Color.Transparent;
        LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX13.Location = new Point(3, 371);
        LabelX13.Name = "LabelX13";
        LabelX13.Size = new Size(84, 26);
        LabelX13.TabIndex = 137;
        LabelX13.Text = "Responsable PostVenta";
        LabelX13.WordWrap = true;
        // 
        // chxExento
        // 
        chxExento.AutoSize = true;
        chxExento.BackColor = Color.Transparent;
        chxExento.Location = new Point(347, 5);
        chxExento.Name = "chxExento";
        chxExento.Size = new Size(59, 17);
        chxExento.TabIndex = 135;
        chxExento.Text = "Exento";
        chxExento.UseVisualStyleBackColor = false;
        // 
        // chkNoAprobacion
        // 
        chkNoAprobacion.AutoSize = true;
        chkNoAprobacion.BackColor = Color.Transparent;
        Highlighter1.SetHighlightOnFocus(chkNoAprobacion, true);
        chkNoAprobacion.Location = new Point(423, 5);
        chkNoAprobacion.Name = "chkNoAprobacion";
        chkNoAprobacion.Size = new Size(137, 17);
        chkNoAprobacion.TabIndex = 135;
        chkNoAprobacion.Text = "No requiere aprobacion";
        chkNoAprobacion.UseVisualStyleBackColor = false;
        chkNoAprobacion.Visible = false;
        // 
        // LabelX19
        // 
        LabelX19.AutoSize = true;
        LabelX19.BackColor = Color.Transparent;
        LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX19.Location = new Point(418, 404);
        LabelX19.Name = "LabelX19";
        LabelX19.Size = new Size(25, 15);
        LabelX19.TabIndex = 134;
        LabelX19.Text = "Días";
        LabelX19.Visible = false;
        // 
        // TxtPlapagProv
        // 
        TxtPlapagProv.Location = new Point(359, 401);
        TxtPlapagProv.Maximum = new decimal(new int[] { 180, 0, 0, 0 });
        TxtPlapagProv.Name = "TxtPlapagProv";
        TxtPlapagProv.RightToLeft = RightToLeft.No;
        TxtPlapagProv.Size = new Size(46, 20);
        TxtPlapagProv.TabIndex = 15;
        TxtPlapagProv.TextAlign = HorizontalAlignment.Right;
        TxtPlapagProv.Visible = false;
        // 
        // LabelX23
        // 
        LabelX23.AutoSize = true;
        LabelX23.BackColor = Color.Transparent;
        LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX23.Location = new Point(247, 404);
        LabelX23.Name = "LabelX23";
        LabelX23.Size = new Size(106, 15);
        LabelX23.TabIndex = 133;
        LabelX23.Text = "Plazo Pago Provedor";
        Highlighter1.SetHighlightOnFocus(LabelX23, true);
        LabelX23.Visible = false;
        // 
        // TxtPlapag
        // 
        TxtPlapag.Location = new Point(98, 401);
        TxtPlapag.Maximum = new decimal(new int[] { 180, 0, 0, 0 });
        TxtPlapag.Name = "TxtPlapag";
        TxtPlapag.RightToLeft = RightToLeft.No;
        TxtPlapag.Size = new Size(46, 20);
        TxtPlapag.TabIndex = 14;
        TxtPlapag.TextAlign = HorizontalAlignment.Right;
        // 
        // LabelX24
        // 
        LabelX24.AutoSize = true;
        LabelX24.BackColor = Color.Transparent;
        LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX24.Location = new Point(149, 404);
        LabelX24.Name = "LabelX24";
        LabelX24.Size = new Size(25, 15);
        LabelX24.TabIndex = 131;
        LabelX24.Text = "Días";
        // 
        // LabelX25
        // 
        LabelX25.AutoSize = true;
        LabelX25.BackColor = Color.Transparent;
        LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX25.Location = new Point(3, 404);
        LabelX25.Name = "LabelX25";
        LabelX25.Size = new Size(59, 15);
        LabelX25.TabIndex = 130;
        LabelX25.Text = "Plazo Pago";
        Highlighter1.SetHighlightOnFocus(LabelX25, true);
        // 
        // LabelX11
        // 
        LabelX11.AutoSize = true;
        LabelX11.BackColor = Color.Transparent;
        LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX11.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
        LabelX11.Location = new Point(3, 426);
        LabelX11.Name = "LabelX11";
        LabelX11.Size = new Size(65, 15);
        LabelX11.TabIndex = 128;
        LabelX11.Text = "Comentarios";
        // 
        // LabelX10
        // 
        LabelX10.AutoSize = true;
        LabelX10.BackColor = Color.Transparent;
        LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX10.Location = new Point(3, 6);
        LabelX10.Name = "LabelX10";
        LabelX10.Size = new Size(62, 15);
        LabelX10.TabIndex = 115;
        LabelX10.Text = "Tipo Cuenta";
        // 
        // cmbTipoCuenta
        // 
        cmbTipoCuenta.DropDownStyle = ComboBoxStyle.DropDownList;
        cmbTipoCuenta.FormattingEnabled = true;
        cmbTipoCuenta.Items.AddRange(new object[] { "CLIENTE", "PROVEEDOR", "EMPLEADO", "HONORARIO", "UNIVERSAL" });
        cmbTipoCuenta.Location = new Point(98, 3);
        cmbTipoCuenta.Name = "cmbTipoCuenta";
        cmbTipoCuenta.Size = new Size(160, 21);
        cmbTipoCuenta.TabIndex = 0;
        // 
        // txtComent
        // 
        txtComent.AcceptsReturn = true;
        txtComent.AcceptsTab = true;
        txtComent.Location = new Point(3, 447);
        txtComent.Multiline = true;
        txtComent.Name = "txtComent";
        txtComent.ScrollBars = ScrollBars.Vertical;
        txtComent.Size = new Size(555, 34);
        txtComent.TabIndex = 16;
        // 
        // CmbCodcen
        // 
        CmbCodcen.DropDownStyle = ComboBoxStyle.DropDownList;
        CmbCodcen.FormattingEnabled = true;
        CmbCodcen.Location = new Point(98, 319);
        CmbCodcen.Name = "CmbCodcen";
        CmbCodcen.Size = new Size(201, 21);
        CmbCodcen.TabIndex = 12;
        // 
        // LabelX12
        // 
        LabelX12.BackColor = Color.Transparent;
        LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX12.Location = new Point(3, 316);
        LabelX12.Name = "LabelX12";
        LabelX12.Size = new Size(60, 26);
        LabelX12.TabIndex = 111;
        LabelX12.Text = "Unidad de Negocios";
        LabelX12.WordWrap = true;
        // 
        // LblDescCuenta
        // 
        LblDescCuenta.AutoSize = true;
        LblDescCuenta.BackColor = Color.Transparent;
        LblDescCuenta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LblDescCuenta.Location = new Point(204, 350);
        LblDescCuenta.Name = "LblDescCuenta";
        LblDescCuenta.Size = new Size(44, 15);
        LblDescCuenta.TabIndex = 109;
        LblDescCuenta.Text = "Cuenta ";
        // 
        // TxtCtaContable
        // 
        TxtCtaContable.Border.Class = "TextBoxBorder";
        TxtCtaContable.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        TxtCtaContable.ButtonCustom.Image = My.Resources.Resources.Search16;
        TxtCtaContable.ButtonCustom.Visible = true;
        TxtCtaContable.Location = new Point(98, 346);
        TxtCtaContable.Name = "TxtCtaContable";
        TxtCtaContable.Size = new Size(100, 22);
        TxtCtaContable.TabIndex = 13;
        TxtCtaContable.TextAlign = HorizontalAlignment.Right;
        // 
        // LabelX20
        // 
        LabelX20.AutoSize = true;
        LabelX20.BackColor = Color.Transparent;
        LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX20.Location = new Point(3, 350);
        LabelX20.Name = "LabelX20";
        LabelX20.Size = new Size(70, 15);
        LabelX20.TabIndex = 107;
        LabelX20.Text = "Cta. Contable";
        // 
        // LabelX22
        // 
        LabelX22.AutoSize = true;
        LabelX22.BackColor = Color.Transparent;
        LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX22.Location = new Point(3, 191);
        LabelX22.Name = "LabelX22";
        LabelX22.Size = new Size(37, 15);
        LabelX22.TabIndex = 106;
        LabelX22.Text = "Region";
        // 
        // TxtRegion
        // 
        TxtRegion.BackColor = Color.White;
        TxtRegion.CharacterCasing = CharacterCasing.Upper;
        TxtRegion.Enabled = false;
        Highlighter1.SetHighlightOnFocus(TxtRegion, true);
        TxtRegion.Location = new Point(98, 188);
        TxtRegion.Name = "TxtRegion";
        TxtRegion.ReadOnly = true;
        TxtRegion.Size = new Size(264, 20);
        TxtRegion.TabIndex = 6;
        // 
        // TxtCiudad
        // 
        TxtCiudad.AutoCompleteCustomSource.AddRange(new string[] { "DEL TAMARUGAL", "TOCOPILLA", "EL LOA", "ANTOFAGASTA", "CHAÑARAL", "COPIAPO", "HUASCO", "ELQUI", "LIMARI", "CHOAPA", "PETORCA", "LOS ANDES", "SAN FELIPE DE ACONCAGUA", "QUILLOTA", "VALPARAISO", "SAN ANTONIO", "ISLA DE PASCUA", "CACHAPOAL", "COLCHAGUA", "CARDENAL CARO", "CURICO", "TALCA", "LINARES", "CAUQUENES", "ÑUBLE", "BIOBIO", "CONCEPCION", "ARAUCO", "MALLECO", "CAUTIN", "OSORNO", "LLANQUIHUE", "CHILOE", "PALENA", "COIHAIQUE", "AISEN", "GENERAL CARRERA", "CAPITAN PRAT", "ULTIMA ESPERANZA", "MAGALLANES", "TIERRA DEL FUEGO", "ANTARTICA CHILENA", "SANTIAGO", "CHACABUCO", "CORDILLERA", "MAIPO", "MELIPILLA", "TALAGANTE", "VALDIVIA", "RANCO", "ARICA", "PARINACOTA" });
        TxtCiudad.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
        TxtCiudad.AutoCompleteSource = AutoCompleteSource.CustomSource;
        TxtCiudad.CharacterCasing = CharacterCasing.Upper;
        Highlighter1.SetHighlightOnFocus(TxtCiudad, true);
        TxtCiudad.Location = new Point(98, 214);
        TxtCiudad.Name = "TxtCiudad";
        TxtCiudad.Size = new Size(264, 20);
        TxtCiudad.TabIndex = 7;
        // 
        // LabelX7
        // 
        LabelX7.AutoSize = true;
        LabelX7.BackColor = Color.Transparent;
        LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX7.Location = new Point(3, 86);
        LabelX7.Name = "LabelX7";
        LabelX7.Size = new Size(89, 15);
        LabelX7.TabIndex = 79;
        LabelX7.Text = "Nom. de Fantasía";
        // 
        // LabelX4
        // 
        LabelX4.AutoSize = true;
        LabelX4.BackColor = Color.Transparent;
        LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX4.Location = new Point(3, 60);
        LabelX4.Name = "LabelX4";
        LabelX4.Size = new Size(67, 15);
        LabelX4.TabIndex = 79;
        LabelX4.Text = "Razón Social";
        // 
        // LabelX15
        // 
        LabelX15.AutoSize = true;
        LabelX15.BackColor = Color.Transparent;
        LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX15.Location = new Point(204, 270);
        LabelX15.Name = "LabelX15";
        LabelX15.Size = new Size(54, 15);
        LabelX15.TabIndex = 0;
        LabelX15.Text = "Telefono 2";
        Highlighter1.SetHighlightOnFocus(LabelX15, true);
        // 
        // LabelX16
        // 
        LabelX16.AutoSize = true;
        LabelX16.BackColor = Color.Transparent;
        LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX16.Location = new Point(368, 270);
        LabelX16.Name = "LabelX16";
        LabelX16.Size = new Size(21, 15);
        LabelX16.TabIndex = 2;
        LabelX16.Text = "Fax";
        Highlighter1.SetHighlightOnFocus(LabelX16, true);
        // 
        // LabelX8
        // 
        LabelX8.AutoSize = true;
        LabelX8.BackColor = Color.Transparent;
        LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX8.Location = new Point(3, 164);
        LabelX8.Name = "LabelX8";
        LabelX8.Size = new Size(44, 15);
        LabelX8.TabIndex = 83;
        LabelX8.Text = "Comuna";
        // 
        // LabelX17
        // 
        LabelX17.AutoSize = true;
        LabelX17.BackColor = Color.Transparent;
        LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX17.Location = new Point(3, 296);
        LabelX17.Name = "LabelX17";
        LabelX17.Size = new Size(34, 15);
        LabelX17.TabIndex = 92;
        LabelX17.Text = "E-Mail";
        // 
        // LabelX14
        // 
        LabelX14.AutoSize = true;
        LabelX14.BackColor = Color.Transparent;
        LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX14.Location = new Point(3, 270);
        LabelX14.Name = "LabelX14";
        LabelX14.Size = new Size(54, 15);
        LabelX14.TabIndex = 85;
        LabelX14.Text = "Telefono 1";
        // 
        // LabelX9
        // 
        LabelX9.AutoSize = true;
        LabelX9.BackColor = Color.Transparent;
        LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX9.Location = new Point(3, 217);
        LabelX9.Name = "LabelX9";
        LabelX9.Size = new Size(37, 15);
        LabelX9.TabIndex = 84;
        LabelX9.Text = "Ciudad";
        // 
        // LabelX6
        // 
        LabelX6.AutoSize = true;
        LabelX6.BackColor = Color.Transparent;
        LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX6.Location = new Point(3, 138);
        LabelX6.Name = "LabelX6";
        LabelX6.Size = new Size(48, 15);
        LabelX6.TabIndex = 81;
        LabelX6.Text = "Dirección";
        // 
        // LabelX5
        // 
        LabelX5.AutoSize = true;
        LabelX5.BackColor = Color.Transparent;
        LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX5.Location = new Point(3, 112);
        LabelX5.Name = "LabelX5";
        LabelX5.Size = new Size(23, 15);
        LabelX5.TabIndex = 80;
        LabelX5.Text = "Giro";
        // 
        // txtNomFantasia
        // 
        txtNomFantasia.CharacterCasing = CharacterCasing.Upper;
        txtNomFantasia.Location = new Point(98, 83);
        txtNomFantasia.MaxLength = 50;
        txtNomFantasia.Name = "txtNomFantasia";
        txtNomFantasia.Size = new Size(462, 20);
        txtNomFantasia.TabIndex = 2;
        // 
        // TabItem1
        // 
        TabItem1.AttachedControl = TabControlPanel1;
        TabItem1.Name = "TabItem1";
        TabItem1.Text = "Principal";
        // 
        // TabControlPanel3
        // 
        TabControlPanel3.Controls.Add(TabControlPanel7);
        TabControlPanel3.Dock = DockStyle.Fill;
        TabControlPanel3.Location = new Point(0, 23);
        TabControlPanel3.Name = "TabControlPanel3";
        TabControlPanel3.Padding = new Padding(1);
        TabControlPanel3.Size = new Size(600, 514);
        TabControlPanel3.Style.BackColor1.Color = Color.FromArgb(253, 253, 254);
        TabControlPanel3.Style.BackColor2.Color = Color.FromArgb(157, 188, 227);
        TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
        TabControlPanel3.Style.BorderColor.Color = Color.FromArgb(146, 165, 199);
        TabControlPanel3.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right | DevComponents.DotNetBar.eBorderSide.Bottom;
        TabControlPanel3.Style.GradientAngle = 90;
        TabControlPanel3.TabIndex = 4;
        TabControlPanel3.TabItem = TabItem3;
        // 
        // TabControlPanel7
        // 
        TabControlPanel7.Controls.Add(GroupPanel2);
        TabControlPanel7.Controls.Add(btnGuardaDirDesp);
        TabControlPanel7.Controls.Add(btnEliminaDirDesp);
        TabControlPanel7.Controls.Add(btnNuevaDirDesp);
        TabControlPanel7.Controls.Add(DGVDespachos);
        TabControlPanel7.Dock = DockStyle.Fill;
        TabControlPanel7.Location = new Point(1, 1);
        TabControlPanel7.Name = "TabControlPanel7";
        TabControlPanel7.Padding = new Padding(1);
        TabControlPanel7.Size = new Size(598, 512);
        TabControlPanel7.Style.BackColor1.Color = Color.FromArgb(194, 217, 247);
        TabControlPanel7.Style.BackColor2.Color = Color.FromArgb(194, 217, 247);
        TabControlPanel7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
        TabControlPanel7.Style.BorderColor.Color = Color.FromArgb(172, 168, 153);
        TabControlPanel7.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right | DevComponents.DotNetBar.eBorderSide.Bottom;
        TabControlPanel7.Style.GradientAngle = 90;
        TabControlPanel7.TabIndex = 139;
        TabControlPanel7.UseCustomStyle = true;
        // 
        // GroupPanel2
        // 
        GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
        GroupPanel2.Style.BackColorGradientAngle = 90;
        GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
        GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel2.Style.BorderBottomWidth = 1;
        GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
        GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel2.Style.BorderLeftWidth = 1;
        GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel2.Style.BorderRightWidth = 1;
        GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel2.Style.BorderTopWidth = 1;
        GroupPanel2.Style.CornerDiameter = 4;
        GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
        GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
        GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
        GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
        GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        GroupPanel2.CanvasColor = SystemColors.Control;
        GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
        GroupPanel2.Controls.Add(LabelX33);
        GroupPanel2.Controls.Add(TxtDirDespacho);
        GroupPanel2.Controls.Add(LabelX35);
        GroupPanel2.Controls.Add(CmbComDespacho);
        GroupPanel2.Controls.Add(LabelX36);
        GroupPanel2.Controls.Add(TxtCodDespacho);
        GroupPanel2.Controls.Add(CmbCiuDespacho);
        GroupPanel2.Controls.Add(TxtRegionDespacho);
        GroupPanel2.Controls.Add(LabelX34);
        GroupPanel2.Controls.Add(TxtCiudadDespacho);
        GroupPanel2.IsShadowEnabled = true;
        GroupPanel2.Location = new Point(4, 4);
        GroupPanel2.Name = "GroupPanel2";
        GroupPanel2.Size = new Size(592, 152);
        GroupPanel2.TabIndex = 138;
        // 
        // LabelX33
        // 
        LabelX33.AutoSize = true;
        LabelX33.BackColor = Color.Transparent;
        LabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX33.Location = new Point(3, 3);
        LabelX33.Name = "LabelX33";
        LabelX33.Size = new Size(48, 15);
        LabelX33.TabIndex = 4;
        LabelX33.Text = "Dirección";
        // 
        // TxtDirDespacho
        // 
        TxtDirDespacho.CharacterCasing = CharacterCasing.Upper;
        TxtDirDespacho.Location = new Point(55, 3);
        TxtDirDespacho.Name = "TxtDirDespacho";
        TxtDirDespacho.Size = new Size(529, 20);
        TxtDirDespacho.TabIndex = 0;
        // 
        // LabelX35
        // 
        LabelX35.AutoSize = true;
        LabelX35.BackColor = Color.Transparent;
        LabelX35.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX35.Location = new Point(3, 34);
        LabelX35.Name = "LabelX35";
        LabelX35.Size = new Size(44, 15);
        LabelX35.TabIndex = 117;
        LabelX35.Text = "Comuna";
        // 
        // CmbComDespacho
        // 
        CmbComDespacho.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
        CmbComDespacho.AutoCompleteSource = AutoCompleteSource.ListItems;
        CmbComDespacho.DropDownStyle = ComboBoxStyle.DropDownList;
        CmbComDespacho.FormattingEnabled = true;
        CmbComDespacho.Location = new Point(55, 34);
        CmbComDespacho.Name = "CmbComDespacho";
        CmbComDespacho.Size = new Size(255, 21);
        CmbComDespacho.TabIndex = 121;
        // 
        // LabelX36
        // 
        LabelX36.AutoSize = true;
        LabelX36.BackColor = Color.Transparent;
        LabelX36.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX36.Location = new Point(3, 66);
        LabelX36.Name = "LabelX36";
        LabelX36.Size = new Size(37, 15);
        LabelX36.TabIndex = 120;
        LabelX36.Text = "Region";
        // 
        // TxtCodDespacho
        // 
        TxtCodDespacho.Location = new Point(474, 32);
        TxtCodDespacho.Name = "TxtCodDespacho";
        TxtCodDespacho.Size = new Size(100, 20);
        TxtCodDespacho.TabIndex = 6;
        TxtCodDespacho.Visible = false;
        // 
        // CmbCiuDespacho
        // 
        CmbCiuDespacho.DropDownStyle = ComboBoxStyle.DropDownList;
        CmbCiuDespacho.FormattingEnabled = true;
        CmbCiuDespacho.Location = new Point(325, 32);
        CmbCiuDespacho.Name = "CmbCiuDespacho";
        CmbCiuDespacho.Size = new Size(133, 21);
        CmbCiuDespacho.TabIndex = 2;
        CmbCiuDespacho.Visible = false;
        // 
        // TxtRegionDespacho
        // 
        TxtRegionDespacho.BackColor = Color.White;
        TxtRegionDespacho.Location = new Point(55, 66);
        TxtRegionDespacho.Name = "TxtRegionDespacho";
        TxtRegionDespacho.Size = new Size(255, 20);
        TxtRegionDespacho.TabIndex = 2;
        // 
        // LabelX34
        // 
        LabelX34.AutoSize = true;
        LabelX34.BackColor = Color.Transparent;
        LabelX34.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX34.Location = new Point(3, 96);
        LabelX34.Name = "LabelX34";
        LabelX34.Size = new Size(37, 15);
        LabelX34.TabIndex = 19;
        LabelX34.Text = "Ciudad";
        // 
        // TxtCiudadDespacho
        // 
        TxtCiudadDespacho.CharacterCasing = CharacterCasing.Upper;
        TxtCiudadDespacho.Location = new Point(55, 94);
        TxtCiudadDespacho.Name = "TxtCiudadDespacho";
        TxtCiudadDespacho.Size = new Size(255, 20);
        TxtCiudadDespacho.TabIndex = 3;
        // 
        // btnGuardaDirDesp
        // 
        btnGuardaDirDesp.AccessibleRole = AccessibleRole.PushButton;
        btnGuardaDirDesp.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
        btnGuardaDirDesp.Location = new Point(493, 420);
        btnGuardaDirDesp.Name = "btnGuardaDirDesp";
        btnGuardaDirDesp.Size = new Size(96, 30);
        btnGuardaDirDesp.TabIndex = 135;
        btnGuardaDirDesp.Text = "<b><font face=\"Verdana\" size=\"10\">Guardar</font></b>                   ";
        // 
        // btnEliminaDirDesp
        // 
        btnEliminaDirDesp.AccessibleRole = AccessibleRole.PushButton;
        btnEliminaDirDesp.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
        btnEliminaDirDesp.Location = new Point(274, 420);
        btnEliminaDirDesp.Name = "btnEliminaDirDesp";
        btnEliminaDirDesp.Size = new Size(96, 30);
        btnEliminaDirDesp.TabIndex = 137;
        btnEliminaDirDesp.Text = "<b><font face=\"Verdana\" size=\"10\">Eliminar</font></b>                   ";
        // 
        // btnNuevaDirDesp
        // 
        btnNuevaDirDesp.AccessibleRole = AccessibleRole.PushButton;
        btnNuevaDirDesp.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
        btnNuevaDirDesp.Location = new Point(385, 420);
        btnNuevaDirDesp.Name = "btnNuevaDirDesp";
        btnNuevaDirDesp.Size = new Size(96, 30);
        btnNuevaDirDesp.TabIndex = 136;
        btnNuevaDirDesp.Text = "<b><font face=\"Verdana\" size=\"10\">Nueva</font></b>                   ";
        // 
        // DGVDespachos
        // 
        DGVDespachos.AllowUserToAddRows = false;
        dataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft;
        dataGridViewCellStyle1.BackColor = SystemColors.Control;
        dataGridViewCellStyle1.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
        dataGridViewCellStyle1.ForeColor = SystemColors.WindowText;
        dataGridViewCellStyle1.SelectionBackColor = SystemColors.Highlight;
        dataGridViewCellStyle1.SelectionForeColor = SystemColors.WindowText;
        dataGridViewCellStyle1.WrapMode = DataGridViewTriState.True;
        DGVDespachos.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1;
        DGVDespachos.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft;
        DataGridViewCellStyle2.BackColor = SystemColors.Window;
        DataGridViewCellStyle2.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
        DataGridViewCellStyle2.ForeColor = SystemColors.WindowText;
        DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight;
        DataGridViewCellStyle2.SelectionForeColor = Color.FromArgb(0, 21, 110);
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.False;
        DGVDespachos.DefaultCellStyle = DataGridViewCellStyle2;
        DGVDespachos.EnableHeadersVisualStyles = false;
        DGVDespachos.GridColor = Color.FromArgb(208, 215, 229);
        DGVDespachos.Location = new Point(8, 175);
        DGVDespachos.Name = "DGVDespachos";
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft;
        DataGridViewCellStyle3.BackColor = SystemColors.Control;
        DataGridViewCellStyle3.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
        DataGridViewCellStyle3.ForeColor = SystemColors.WindowText;
        DataGridViewCellStyle3.SelectionBackColor = SystemColors.Highlight;
        DataGridViewCellStyle3.SelectionForeColor = SystemColors.WindowText;
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.True;
        DGVDespachos.RowHeadersDefaultCellStyle = DataGridViewCellStyle3;
        DGVDespachos.Size = new Size(584, 239);
        DGVDespachos.TabIndex = 3;
        // 
        // TabItem3
        // 
        TabItem3.AttachedControl = TabControlPanel3;
        TabItem3.Name = "TabItem3";
        TabItem3.Text = "Direcciones de Despacho";
        TabItem3.Visible = false;
        // 
        // TabControlPanel2
        // 
        TabControlPanel2.Controls.Add(TabControlPanel6);
        TabControlPanel2.Dock = DockStyle.Fill;
        TabControlPanel2.Location = new Point(0, 23);
        TabControlPanel2.Name = "TabControlPanel2";
        TabControlPanel2.Padding = new Padding(1);
        TabControlPanel2.Size = new Size(600, 514);
        TabControlPanel2.Style.BackColor1.Color = Color.FromArgb(253, 253, 254);
        TabControlPanel2.Style.BackColor2.Color = Color.FromArgb(157, 188, 227);
        TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
        TabControlPanel2.Style.BorderColor.Color = Color.FromArgb(146, 165, 199);
        TabControlPanel2.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right | DevComponents.DotNetBar.eBorderSide.Bottom;
        TabControlPanel2.Style.GradientAngle = 90;
        TabControlPanel2.TabIndex = 3;
        TabControlPanel2.TabItem = TabItem2;
        // 
        // TabControlPanel6
        // 
        TabControlPanel6.Controls.Add(GroupPanel7);
        TabControlPanel6.Controls.Add(btnGuardaSuc);
        TabControlPanel6.Controls.Add(btnEliminaSuc);
        TabControlPanel6.Controls.Add(btnNuevaSuc);
        TabControlPanel6.Controls.Add(dgvContactos);
        TabControlPanel6.Controls.Add(LabelX28);
        TabControlPanel6.Dock = DockStyle.Fill;
        TabControlPanel6.Location = new Point(1, 1);
        TabControlPanel6.Name = "TabControlPanel6";
        TabControlPanel6.Padding = new Padding(1);
        TabControlPanel6.Size = new Size(598, 512);
        TabControlPanel6.Style.BackColor1.Color = Color.FromArgb(194, 217, 247);
        TabControlPanel6.Style.BackColor2.Color = Color.FromArgb(194, 217, 247);
        TabControlPanel6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
        TabControlPanel6.Style.BorderColor.Color = Color.FromArgb(172, 168, 153);
        TabControlPanel6.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left | DevComponents.DotNetBar.eBorderSide.Right | DevComponents.DotNetBar.eBorderSide.Bottom;
        TabControlPanel6.Style.GradientAngle = 90;
        TabControlPanel6.TabIndex = 137;
        TabControlPanel6.UseCustomStyle = true;
        // 
        // GroupPanel7
        // 
        GroupPanel7.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
        GroupPanel7.Style.BackColorGradientAngle = 90;
        GroupPanel7.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
        GroupPanel7.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel7.Style.BorderBottomWidth = 1;
        GroupPanel7.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
        GroupPanel7.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel7.Style.BorderLeftWidth = 1;
        GroupPanel7.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel7.Style.BorderRightWidth = 1;
        GroupPanel7.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
        GroupPanel7.Style.BorderTopWidth = 1;
        GroupPanel7.Style.CornerDiameter = 4;
        GroupPanel7.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
        GroupPanel7.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
        GroupPanel7.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
        GroupPanel7.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
        GroupPanel7.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        GroupPanel7.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        GroupPanel7.CanvasColor = SystemColors.Control;
        GroupPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
        GroupPanel7.Controls.Add(LabelX29);
        GroupPanel7.Controls.Add(TxtCodsuc);
        GroupPanel7.Controls.Add(LabelX27);
        GroupPanel7.Controls.Add(TxtNomsuc);
        GroupPanel7.Controls.Add(TxtCiudadSuc);
        GroupPanel7.Controls.Add(CmbComsuc);
        GroupPanel7.Controls.Add(TxtFonsuc);
        GroupPanel7.Controls.Add(LabelX31);
        GroupPanel7.Controls.Add(LabelX32);
        GroupPanel7.Controls.Add(TxtFaxsuc);
        GroupPanel7.Controls.Add(LabelX30);
        GroupPanel7.Controls.Add(LabelX18);
        GroupPanel7.Controls.Add(LabelX26);
        GroupPanel7.Controls.Add(TxtDirsuc);
        GroupPanel7.Controls.Add(TxtRegionSuc);
        GroupPanel7.Controls.Add(LabelX21);
        GroupPanel7.IsShadowEnabled = true;
        GroupPanel7.Location = new Point(4, 4);
        GroupPanel7.Name = "GroupPanel7";
        GroupPanel7.Size = new Size(588, 184);
        GroupPanel7.TabIndex = 136;
        // 
        // LabelX29
        // 
        LabelX29.AutoSize = true;
        LabelX29.BackColor = Color.Transparent;
        LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX29.Location = new Point(6, 3);
        LabelX29.Name = "LabelX29";
        LabelX29.Size = new Size(37, 15);
        LabelX29.TabIndex = 122;
        LabelX29.Text = "Código";
        // 
        // TxtCodsuc
        // 
        TxtCodsuc.BackgroundStyle.Class = "DateTimeInputBackground";
        TxtCodsuc.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        TxtCodsuc.ButtonCustom.Image = My.Resources.Resources.Search16;
        TxtCodsuc.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F4;
        TxtCodsuc.ButtonCustom.Visible = true;
        TxtCodsuc.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
        TxtCodsuc.Location = new Point(81, 3);
        TxtCodsuc.Name = "TxtCodsuc";
        TxtCodsuc.Size = new Size(101, 20);
        TxtCodsuc.TabIndex = 113;
        // 
        // LabelX27
        // 
        LabelX27.AutoSize = true;
        LabelX27.BackColor = Color.Transparent;
        LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX27.Location = new Point(6, 34);
        LabelX27.Name = "LabelX27";
        LabelX27.Size = new Size(60, 15);
        LabelX27.TabIndex = 123;
        LabelX27.Text = "Descripción";
        // 
        // TxtNomsuc
        // 
        TxtNomsuc.CharacterCasing = CharacterCasing.Upper;
        TxtNomsuc.Location = new Point(81, 32);
        TxtNomsuc.Name = "TxtNomsuc";
        TxtNomsuc.Size = new Size(492, 20);
        TxtNomsuc.TabIndex = 114;
        // 
        // TxtCiudadSuc
        // 
        TxtCiudadSuc.Location = new Point(81, 155);
        TxtCiudadSuc.Name = "TxtCiudadSuc";
        TxtCiudadSuc.Size = new Size(215, 20);
        TxtCiudadSuc.TabIndex = 131;
        // 
        // CmbComsuc
        // 
        CmbComsuc.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
        CmbComsuc.AutoCompleteSource = AutoCompleteSource.ListItems;
        CmbComsuc.DropDownStyle = ComboBoxStyle.Simple;
        CmbComsuc.FormattingEnabled = true;
        CmbComsuc.Location = new Point(81, 89);
        CmbComsuc.Name = "CmbComsuc";
        CmbComsuc.Size = new Size(492, 21);
        CmbComsuc.TabIndex = 132;
        // 
        // TxtFonsuc
        // 
        TxtFonsuc.Location = new Point(402, 124);
        TxtFonsuc.Name = "TxtFonsuc";
        TxtFonsuc.Size = new Size(171, 20);
        TxtFonsuc.TabIndex = 120;
        // 
        // LabelX31
        // 
        LabelX31.AutoSize = true;
        LabelX31.BackColor = Color.Transparent;
        LabelX31.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX31.Location = new Point(335, 157);
        LabelX31.Name = "LabelX31";
        LabelX31.Size = new Size(21, 15);
        LabelX31.TabIndex = 127;
        LabelX31.Text = "Fax";
        // 
        // LabelX32
        // 
        LabelX32.AutoSize = true;
        LabelX32.BackColor = Color.Transparent;
        LabelX32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX32.Location = new Point(334, 126);
        LabelX32.Name = "LabelX32";
        LabelX32.Size = new Size(45, 15);
        LabelX32.TabIndex = 126;
        LabelX32.Text = "Teléfono";
        // 
        // TxtFaxsuc
        // 
        TxtFaxsuc.Location = new Point(402, 152);
        TxtFaxsuc.Name = "TxtFaxsuc";
        TxtFaxsuc.Size = new Size(171, 20);
        TxtFaxsuc.TabIndex = 121;
        // 
        // LabelX30
        // 
        LabelX30.AutoSize = true;
        LabelX30.BackColor = Color.Transparent;
        LabelX30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX30.Location = new Point(6, 62);
        LabelX30.Name = "LabelX30";
        LabelX30.Size = new Size(48, 15);
        LabelX30.TabIndex = 124;
        LabelX30.Text = "Dirección";
        // 
        // LabelX18
        // 
        LabelX18.AutoSize = true;
        LabelX18.BackColor = Color.Transparent;
        LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX18.Location = new Point(6, 126);
        LabelX18.Name = "LabelX18";
        LabelX18.Size = new Size(37, 15);
        LabelX18.TabIndex = 130;
        LabelX18.Text = "Region";
        // 
        // LabelX26
        // 
        LabelX26.AutoSize = true;
        LabelX26.BackColor = Color.Transparent;
        LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX26.Location = new Point(6, 160);
        LabelX26.Name = "LabelX26";
        LabelX26.Size = new Size(37, 15);
        LabelX26.TabIndex = 128;
        LabelX26.Text = "Ciudad";
        // 
        // TxtDirsuc
        // 
        TxtDirsuc.CharacterCasing = CharacterCasing.Upper;
        TxtDirsuc.Location = new Point(81, 60);
        TxtDirsuc.Name = "TxtDirsuc";
        TxtDirsuc.Size = new Size(492, 20);
        TxtDirsuc.TabIndex = 116;
        // 
        // TxtRegionSuc
        // 
        TxtRegionSuc.Location = new Point(81, 124);
        TxtRegionSuc.Name = "TxtRegionSuc";
        TxtRegionSuc.Size = new Size(215, 20);
        TxtRegionSuc.TabIndex = 119;
        // 
        // LabelX21
        // 
        LabelX21.AutoSize = true;
        LabelX21.BackColor = Color.Transparent;
        LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX21.Location = new Point(6, 91);
        LabelX21.Name = "LabelX21";
        LabelX21.Size = new Size(44, 15);
        LabelX21.TabIndex = 129;
        LabelX21.Text = "Comuna";
        // 
        // btnGuardaSuc
        // 
        btnGuardaSuc.AccessibleRole = AccessibleRole.PushButton;
        btnGuardaSuc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
        btnGuardaSuc.Location = new Point(498, 424);
        btnGuardaSuc.Name = "btnGuardaSuc";
        btnGuardaSuc.Size = new Size(96, 30);
        btnGuardaSuc.TabIndex = 133;
        btnGuardaSuc.Text = "<b><font face=\"Verdana\" size=\"10\">Guardar</font></b>                   ";
        // 
        // btnEliminaSuc
        // 
        btnEliminaSuc.AccessibleRole = AccessibleRole.PushButton;
        btnEliminaSuc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
        btnEliminaSuc.Location = new Point(276, 424);
        btnEliminaSuc.Name = "btnEliminaSuc";
        btnEliminaSuc.Size = new Size(96, 30);
        btnEliminaSuc.TabIndex = 135;
        btnEliminaSuc.Text = "<b><font face=\"Verdana\" size=\"10\">Eliminar</font></b>                   ";
        // 
        // btnNuevaSuc
        // 
        btnNuevaSuc.AccessibleRole = AccessibleRole.PushButton;
        btnNuevaSuc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
        btnNuevaSuc.Location = new Point(391, 424);
        btnNuevaSuc.Name = "btnNuevaSuc";
        btnNuevaSuc.Size = new Size(96, 30);
        btnNuevaSuc.TabIndex = 134;
        btnNuevaSuc.Text = "<b><font face=\"Verdana\" size=\"10\">Nueva</font></b>                   ";
        // 
        // dgvContactos
        // 
        dataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleLeft;
        dataGridViewCellStyle4.BackColor = SystemColors.Control;
        dataGridViewCellStyle4.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
        dataGridViewCellStyle4.ForeColor = SystemColors.WindowText;
        dataGridViewCellStyle4.SelectionBackColor = SystemColors.Highlight;
        dataGridViewCellStyle4.SelectionForeColor = SystemColors.WindowText;
        dataGridViewCellStyle4.WrapMode = DataGridViewTriState.True;
        dgvContactos.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle4;
        dgvContactos.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleLeft;
        DataGridViewCellStyle5.BackColor = SystemColors.Window;
        DataGridViewCellStyle5.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
        DataGridViewCellStyle5.ForeColor = SystemColors.WindowText;
        DataGridViewCellStyle5.SelectionBackColor = SystemColors.Highlight;
        DataGridViewCellStyle5.SelectionForeColor = Color.FromArgb(0, 21, 110);
        DataGridViewCellStyle5.WrapMode = DataGridViewTriState.False;
        dgvContactos.DefaultCellStyle = DataGridViewCellStyle5;
        dgvContactos.EnableHeadersVisualStyles = false;
        dgvContactos.GridColor = Color.FromArgb(208, 215, 229);
        dgvContactos.Location = new Point(8, 228);
        dgvContactos.Name = "dgvContactos";
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleLeft;
        DataGridViewCellStyle6.BackColor = SystemColors.Control;
        DataGridViewCellStyle6.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
        DataGridViewCellStyle6.ForeColor = SystemColors.WindowText;
        DataGridViewCellStyle6.SelectionBackColor = SystemColors.Highlight;
        DataGridViewCellStyle6.SelectionForeColor = SystemColors.WindowText;
        DataGridViewCellStyle6.WrapMode = DataGridViewTriState.True;
        dgvContactos.RowHeadersDefaultCellStyle = DataGridViewCellStyle6;
        dgvContactos.Size = new Size(581, 190);
        dgvContactos.TabIndex = 125;
        // 
        // LabelX28
        // 
        LabelX28.AutoSize = true;
        LabelX28.BackColor = Color.Transparent;
        LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        LabelX28.Font = new Font("Microsoft Sans Serif", 12.0f, FontStyle.Bold, GraphicsUnit.Point, 0);
        LabelX28.Location = new Point(242, 201);
        LabelX28.Name = "LabelX28";
        LabelX28.Size = new Size(77, 21);
        LabelX28.TabIndex = 115;
        LabelX28.Text = "Contactos";
        // 
        // TabItem2
        // 
        TabItem2.AttachedControl = TabControlPanel2;
        TabItem2.Name = "TabItem2";
        TabItem2.Text = "Sucursales";
        TabItem2.Visible = false;
        // 
        // ElementStyle4
        // 
        ElementStyle4.BackColor = Color.FromArgb(255, 244, 213);
        ElementStyle4.BackColor2 = Color.FromArgb(255, 216, 105);
        ElementStyle4.BackColorGradientAngle = 90;
        ElementStyle4.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle4.BorderBottomWidth = 1;
        ElementStyle4.BorderColor = Color.DarkGray;
        ElementStyle4.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle4.BorderLeftWidth = 1;
        ElementStyle4.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle4.BorderRightWidth = 1;
        ElementStyle4.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle4.BorderTopWidth = 1;
        ElementStyle4.CornerDiameter = 4;
        ElementStyle4.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        ElementStyle4.Description = "Yellow";
        ElementStyle4.Name = "ElementStyle4";
        ElementStyle4.PaddingBottom = 1;
        ElementStyle4.PaddingLeft = 1;
        ElementStyle4.PaddingRight = 1;
        ElementStyle4.PaddingTop = 1;
        ElementStyle4.TextColor = Color.Black;
        // 
        // ElementStyle3
        // 
        ElementStyle3.BackColor = Color.FromArgb(252, 233, 217);
        ElementStyle3.BackColor2 = Color.FromArgb(246, 176, 120);
        ElementStyle3.BackColorGradientAngle = 90;
        ElementStyle3.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle3.BorderBottomWidth = 1;
        ElementStyle3.BorderColor = Color.DarkGray;
        ElementStyle3.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle3.BorderLeftWidth = 1;
        ElementStyle3.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle3.BorderRightWidth = 1;
        ElementStyle3.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle3.BorderTopWidth = 1;
        ElementStyle3.CornerDiameter = 4;
        ElementStyle3.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        ElementStyle3.Description = "Orange";
        ElementStyle3.Name = "ElementStyle3";
        ElementStyle3.PaddingBottom = 1;
        ElementStyle3.PaddingLeft = 1;
        ElementStyle3.PaddingRight = 1;
        ElementStyle3.PaddingTop = 1;
        ElementStyle3.TextColor = Color.Black;
        // 
        // ElementStyle1
        // 
        ElementStyle1.BackColor = Color.FromArgb(221, 230, 247);
        ElementStyle1.BackColor2 = Color.FromArgb(138, 168, 228);
        ElementStyle1.BackColorGradientAngle = 90;
        ElementStyle1.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle1.BorderBottomWidth = 1;
        ElementStyle1.BorderColor = Color.DarkGray;
        ElementStyle1.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle1.BorderLeftWidth = 1;
        ElementStyle1.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle1.BorderRightWidth = 1;
        ElementStyle1.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle1.BorderTopWidth = 1;
        ElementStyle1.CornerDiameter = 4;
        ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        ElementStyle1.Description = "Blue";
        ElementStyle1.Name = "ElementStyle1";
        ElementStyle1.PaddingBottom = 1;
        ElementStyle1.PaddingLeft = 1;
        ElementStyle1.PaddingRight = 1;
        ElementStyle1.PaddingTop = 1;
        ElementStyle1.TextColor = Color.Black;
        // 
        // RibbonControl2
        // 
        RibbonControl2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        RibbonControl2.CaptionVisible = true;
        RibbonControl2.Dock = DockStyle.Top;
        RibbonControl2.KeyTipsFont = new Font("Tahoma", 7.0f);
        RibbonControl2.Location = new Point(5, 1);
        RibbonControl2.Name = "RibbonControl2";
        RibbonControl2.Padding = new Padding(0, 0, 0, 2);
        RibbonControl2.QuickToolbarItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { Office2007StartButton2 });
        RibbonControl2.Size = new Size(616, 48);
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
        RibbonControl2.TabIndex = 4;
        RibbonControl2.Text = "RibbonControl2";
        // 
        // Office2007StartButton2
        // 
        Office2007StartButton2.AutoExpandOnClick = true;
        Office2007StartButton2.CanCustomize = false;
        Office2007StartButton2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image;
        Office2007StartButton2.Image = My.Resources.Resources.cuenta;
        Office2007StartButton2.ImageFixedSize = new Size(32, 32);
        Office2007StartButton2.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.Small;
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
        ItemContainer7.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { ButtonItem3, BtnLimpiar, ButtonItem8, ButtonItem10, ButtonItem14, ButtonItem2, ButtonItem9 });
        ItemContainer7.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        // 
        // ButtonItem3
        // 
        ButtonItem3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
        ButtonItem3.Image = My.Resources.Resources.doc_nuevo;
        ButtonItem3.ImageFixedSize = new Size(32, 32);
        ButtonItem3.Name = "ButtonItem3";
        ButtonItem3.SubItemsExpandWidth = 24;
        ButtonItem3.Text = "&Nuevo";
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
        // ButtonItem8
        // 
        ButtonItem8.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
        ButtonItem8.Image = My.Resources.Resources.guardar;
        ButtonItem8.ImageFixedSize = new Size(28, 28);
        ButtonItem8.Name = "ButtonItem8";
        ButtonItem8.SubItemsExpandWidth = 24;
        ButtonItem8.Text = "&Guardar";
        // 
        // ButtonItem10
        // 
        ButtonItem10.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
        ButtonItem10.Image = My.Resources.Resources.sobresalir;
        ButtonItem10.ImageFixedSize = new Size(32, 32);
        ButtonItem10.Name = "ButtonItem10";
        ButtonItem10.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { btnListadoClientes, btnListadoProveedores, btnListadoEmpleados, btnListadoHonorarios, btnListadoUniversales });
        ButtonItem10.SubItemsExpandWidth = 24;
        ButtonItem10.Text = "&Exportar a Excel";
        // 
        // btnListadoClientes
        // 
        btnListadoClientes.Name = "btnListadoClientes";
        btnListadoClientes.Text = "Listado Clientes";
        // 
        // btnListadoProveedores
        // 
        btnListadoProveedores.Name = "btnListadoProveedores";
        btnListadoProveedores.Text = "Listado Proveedores";
        // 
        // btnListadoEmpleados
        // 
        btnListadoEmpleados.Name = "btnListadoEmpleados";
        btnListadoEmpleados.Text = "Listado Empleados";
        // 
        // btnListadoHonorarios
        // 
        btnListadoHonorarios.Name = "btnListadoHonorarios";
        btnListadoHonorarios.Text = "Listado Honorarios";
        // 
        // btnListadoUniversales
        // 
        btnListadoUniversales.Name = "btnListadoUniversales";
        btnListadoUniversales.Text = "Listado Universales";
        // 
        // ButtonItem14
        // 
        ButtonItem14.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
        ButtonItem14.Image = My.Resources.Resources.descargar;
        ButtonItem14.ImageFixedSize = new Size(32, 32);
        ButtonItem14.Name = "ButtonItem14";
        ButtonItem14.SubItemsExpandWidth = 24;
        ButtonItem14.Text = "&Importar";
        // 
        // ButtonItem2
        // 
        ButtonItem2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
        ButtonItem2.Image = My.Resources.Resources.impresora;
        ButtonItem2.ImageFixedSize = new Size(32, 32);
        ButtonItem2.Name = "ButtonItem2";
        ButtonItem2.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { ButtonItem13, ButtonItem11, ButtonItem12 });
        ButtonItem2.SubItemsExpandWidth = 24;
        ButtonItem2.Text = "&Imprimir Listado";
        // 
        // ButtonItem13
        // 
        ButtonItem13.Name = "ButtonItem13";
        ButtonItem13.Text = "Actual a Excel";
        // 
        // ButtonItem11
        // 
        ButtonItem11.Name = "ButtonItem11";
        ButtonItem11.Text = "Direcciones de Despacho";
        // 
        // ButtonItem12
        // 
        ButtonItem12.Name = "ButtonItem12";
        ButtonItem12.Text = "Contactos";
        // 
        // ButtonItem9
        // 
        ButtonItem9.BeginGroup = true;
        ButtonItem9.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
        ButtonItem9.Image = My.Resources.Resources.eliminar1;
        ButtonItem9.ImageFixedSize = new Size(32, 32);
        ButtonItem9.Name = "ButtonItem9";
        ButtonItem9.SubItemsExpandWidth = 24;
        ButtonItem9.Text = "&Eliminar";
        // 
        // ItemContainer8
        // 
        ItemContainer8.BackgroundStyle.Class = "RibbonFileMenuBottomContainer";
        ItemContainer8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        ItemContainer8.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right;
        ItemContainer8.Name = "ItemContainer8";
        ItemContainer8.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { ButtonItem18 });
        ItemContainer8.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        // 
        // ButtonItem18
        // 
        ButtonItem18.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
        ButtonItem18.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
        ButtonItem18.Image = (Image)resources.GetObject("ButtonItem18.Image");
        ButtonItem18.Name = "ButtonItem18";
        ButtonItem18.SubItemsExpandWidth = 24;
        ButtonItem18.Text = "&Salir";
        // 
        // ButtonX2
        // 
        ButtonX2.AccessibleRole = AccessibleRole.PushButton;
        ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
        ButtonX2.Location = new Point(270, 647);
        ButtonX2.Name = "ButtonX2";
        ButtonX2.Size = new Size(221, 16);
        ButtonX2.TabIndex = 21;
        ButtonX2.Text = "<b><font face=\"Verdana\" size=\"10\">Direcciones de Despacho </font><font face=\"Wingdings\" size=\"12\">Ø</font></b>\r\n";
        ButtonX2.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right;
        ButtonX2.Visible = false;
        // 
        // ButtonX1
        // 
        ButtonX1.AccessibleRole = AccessibleRole.PushButton;
        ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
        ButtonX1.Location = new Point(497, 647);
        ButtonX1.Name = "ButtonX1";
        ButtonX1.Size = new Size(112, 16);
        ButtonX1.TabIndex = 20;
        ButtonX1.Text = "<b><font face=\"Verdana\" size=\"10\">Sucursales </font><font face=\"Wingdings\" size=\"12\">Ø</font></b>                   ";
        ButtonX1.Visible = false;
        // 
        // ElementStyle2
        // 
        ElementStyle2.BackColor = Color.FromArgb(255, 244, 213);
        ElementStyle2.BackColor2 = Color.FromArgb(255, 216, 105);
        ElementStyle2.BackColorGradientAngle = 90;
        ElementStyle2.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle2.BorderBottomWidth = 1;
        ElementStyle2.BorderColor = Color.DarkGray;
        ElementStyle2.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle2.BorderLeftWidth = 1;
        ElementStyle2.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle2.BorderRightWidth = 1;
        ElementStyle2.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
        ElementStyle2.BorderTopWidth = 1;
        ElementStyle2.CornerDiameter = 4;
        ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square;
        ElementStyle2.Description = "Yellow";
        ElementStyle2.Name = "ElementStyle2";
        ElementStyle2.PaddingBottom = 1;
        ElementStyle2.PaddingLeft = 1;
        ElementStyle2.PaddingRight = 1;
        ElementStyle2.PaddingTop = 1;
        ElementStyle2.TextColor = Color.Black;
        // 
        // Highlighter1
        // 
        Highlighter1.ContainerControl = this;
        Highlighter1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
        // 
        // ButtonItem1
        // 
        ButtonItem1.AutoExpandOnClick = true;
        ButtonItem1.Name = "ButtonItem1";
        ButtonItem1.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { Btn_Agrega_Region, ButtonItem4 });
        ButtonItem1.Text = "Acciones";
        // 
        // Btn_Agrega_Region
        // 
        Btn_Agrega_Region.Name = "Btn_Agrega_Region";
        Btn_Agrega_Region.Text = "Agregar Region";
        // 
        // ButtonItem4
        // 
        ButtonItem4.Name = "ButtonItem4";
        ButtonItem4.Text = "Eliminar Region";
        // 
        // ButtonItem5
        // 
        ButtonItem5.AutoExpandOnClick = true;
        ButtonItem5.Name = "ButtonItem5";
        ButtonItem5.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { ButtonItem6, ButtonItem7 });
        ButtonItem5.Text = "Acciones";
        // 
        // ButtonItem6
        // 
        ButtonItem6.Name = "ButtonItem6";
        ButtonItem6.Text = "Agregar Comuna";
        // 
        // ButtonItem7
        // 
        ButtonItem7.Name = "ButtonItem7";
        ButtonItem7.Text = "Eliminar Comuna";
        // 
        // dgvdetalle
        // 
        dgvdetalle.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
        dgvdetalle.Location = new Point(21, 652);
        dgvdetalle.Name = "dgvdetalle";
        dgvdetalle.RowHeadersWidth = 51;
        dgvdetalle.Size = new Size(46, 16);
        dgvdetalle.TabIndex = 100;
        dgvdetalle.Visible = false;
        // 
        // Bar2
        // 
        Bar2.AntiAlias = true;
        Bar2.CanAutoHide = false;
        Bar2.CanCustomize = false;
        Bar2.Dock = DockStyle.Bottom;
        Bar2.FadeEffect = true;
        Bar2.Font = new Font("Segoe UI", 9f);
        Bar2.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] { LabelItem2, lblnombrefantasia });
        Bar2.Location = new Point(5, 644);
        Bar2.Name = "Bar2";
        Bar2.PaddingBottom = 0;
        Bar2.PaddingLeft = 0;
        Bar2.PaddingRight = 0;
        Bar2.PaddingTop = 0;
        Bar2.Size = new Size(616, 17);
        Bar2.Stretch = true;
        Bar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
        Bar2.TabIndex = 101;
        Bar2.TabStop = false;
        Bar2.Text = "Bar2";
        // 
        // LabelItem2
        // 
        LabelItem2.Name = "LabelItem2";
        LabelItem2.Text = "    ";
        // 
        // lblnombrefantasia
        // 
        lblnombrefantasia.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far;
        lblnombrefantasia.Name = "lblnombrefantasia";
        lblnombrefantasia.Text = "LabelItem2";
        // 
        // FrmCuentasCorrientes
        // 
        AutoScaleDimensions = new SizeF(6.0f, 13.0f);
        AutoScaleMode = AutoScaleMode.Font;
        AutoSizeMode = AutoSizeMode.GrowAndShrink;
        BackColor = Color.FromArgb(194, 217, 247);
        ClientSize = new Size(626, 663);
        Controls.Add(Bar2);
        Controls.Add(dgvdetalle);
        Controls.Add(ButtonX2);
        Controls.Add(ButtonX1);
        Controls.Add(RibbonControl2);
        Controls.Add(TabControl2);
        Controls.Add(GroupPanel1);
        EnableGlass = false;
        FlattenMDIBorder = false;
        MaximizeBox = false;
        MaximumSize = new Size(626, 708);
        MinimumSize = new Size(626, 635);
        Name = "FrmCuentasCorrientes";
        StartPosition = FormStartPosition.CenterScreen;
        Text = "                    ";
        GroupPanel1.ResumeLayout(false);
        GroupPanel1.PerformLayout();
        ((ISupportInitialize)TabControl2).EndInit();
        TabControl2.ResumeLayout(false);
        TabControlPanel1.ResumeLayout(false);
        GroupPanel.ResumeLayout(false);
        GroupPanel.PerformLayout();
        ((ISupportInitialize)TxtPlapagProv).EndInit();
        ((ISupportInitialize)TxtPlapag).EndInit();
        TabControlPanel3.ResumeLayout(false);
        TabControlPanel7.ResumeLayout(false);
        GroupPanel2.ResumeLayout(false);
        GroupPanel2.PerformLayout();
        ((ISupportInitialize)DGVDespachos).EndInit();
        TabControlPanel2.ResumeLayout(false);
        TabControlPanel6.ResumeLayout(false);
        TabControlPanel6.PerformLayout();
        GroupPanel7.ResumeLayout(false);
        GroupPanel7.PerformLayout();
        ((ISupportInitialize)TxtCodsuc).EndInit();
        ((ISupportInitialize)dgvContactos).EndInit();
        ((ISupportInitialize)dgvdetalle).EndInit();
        ((ISupportInitialize)Bar2).EndInit();
        ResumeLayout(false);
    }
}
