using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace Contabilidad
{
	public partial class FrmGeneraDepreciacion : DevComponents.DotNetBar.Office2007RibbonForm
	{
		[global::System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components != null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		// Requerido por el Diseñador de Windows Forms
		private System.ComponentModel.IContainer components;

		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmGeneraDepreciacion));
			this.RibbonControl2 = new DevComponents.DotNetBar.RibbonControl();
			this.Office2007StartButton2 = new DevComponents.DotNetBar.Office2007StartButton();
			this.ItemContainer5 = new DevComponents.DotNetBar.ItemContainer();
			this.ItemContainer6 = new DevComponents.DotNetBar.ItemContainer();
			this.ItemContainer7 = new DevComponents.DotNetBar.ItemContainer();
			this.ButtonItem14 = new DevComponents.DotNetBar.ButtonItem();
			this.ButtonItem14.Click += new System.EventHandler(this.ButtonItem14_Click);
			this.ButtonItem15 = new DevComponents.DotNetBar.ButtonItem();
			this.ButtonItem22 = new DevComponents.DotNetBar.ButtonItem();
			this.ItemContainer8 = new DevComponents.DotNetBar.ItemContainer();
			this.ButtonItem23 = new DevComponents.DotNetBar.ButtonItem();
			this.Bar2 = new DevComponents.DotNetBar.Bar();
			this.lblInfo = new DevComponents.DotNetBar.LabelItem();
			this.lblnombrefantasia = new DevComponents.DotNetBar.LabelItem();
			this.txtBienDesdeDepreciacion = new DevComponents.DotNetBar.Controls.TextBoxX();
			this.txtBienDesdeDepreciacion.Click += new System.EventHandler(this.txtBienDesdeDepreciacion_Click);
			this.TxtBienHastaDepreciacion = new DevComponents.DotNetBar.Controls.TextBoxX();
			this.TxtBienHastaDepreciacion.Click += new System.EventHandler(this.TxtBienHastaDepreciacion_Click);
			this.LabelX22 = new DevComponents.DotNetBar.LabelX();
			this.LabelX1 = new DevComponents.DotNetBar.LabelX();
			this.GroupPanel2 = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.LabelX3 = new DevComponents.DotNetBar.LabelX();
			this.CmbMesDepreciacion = new System.Windows.Forms.ComboBox();
			this.LabelX4 = new DevComponents.DotNetBar.LabelX();
			this.TxtPeriodoDepreciacion = new System.Windows.Forms.NumericUpDown();
			this.LabelX2 = new DevComponents.DotNetBar.LabelX();
			this.CmbUniNegocioDepreciacion = new System.Windows.Forms.ComboBox();
			this.GroupPanel1 = new DevComponents.DotNetBar.Controls.GroupPanel();
			this.TxtDescripcionH = new System.Windows.Forms.TextBox();
			this.txtDescripcionBienD = new System.Windows.Forms.TextBox();
			this.ButtonX2 = new DevComponents.DotNetBar.ButtonX();
			this.ButtonX2.Click += new System.EventHandler(this.ButtonX2_Click);
			((System.ComponentModel.ISupportInitialize)this.Bar2).BeginInit();
			this.GroupPanel2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.TxtPeriodoDepreciacion).BeginInit();
			this.GroupPanel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// RibbonControl2
			// 
			// 
			// 
			// 
			this.RibbonControl2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.RibbonControl2.CaptionVisible = true;
			this.RibbonControl2.Dock = System.Windows.Forms.DockStyle.Top;
			this.RibbonControl2.KeyTipsFont = new System.Drawing.Font("Tahoma", 7f);
			this.RibbonControl2.Location = new System.Drawing.Point(5, 1);
			this.RibbonControl2.Name = "RibbonControl2";
			this.RibbonControl2.Padding = new System.Windows.Forms.Padding(0, 0, 0, 2);
			this.RibbonControl2.QuickToolbarItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { this.Office2007StartButton2 });
			this.RibbonControl2.Size = new System.Drawing.Size(347, 48);
			this.RibbonControl2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			// 
			// 
			// 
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
			// 
			// Office2007StartButton2
			// 
			this.Office2007StartButton2.AutoExpandOnClick = true;
			this.Office2007StartButton2.CanCustomize = false;
			this.Office2007StartButton2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image;
			this.Office2007StartButton2.Image = global::Contabilidad.My.Resources.Resources.sin_dinero;
			this.Office2007StartButton2.ImageFixedSize = new System.Drawing.Size(32, 32);
			this.Office2007StartButton2.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.Default;
			this.Office2007StartButton2.ImagePaddingHorizontal = 2;
			this.Office2007StartButton2.ImagePaddingVertical = 2;
			this.Office2007StartButton2.Name = "Office2007StartButton2";
			this.Office2007StartButton2.ShowSubItems = false;
			this.Office2007StartButton2.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { this.ItemContainer5 });
			this.Office2007StartButton2.Text = "&File";
			// 
			// ItemContainer5
			// 
			// 
			// 
			// 
			this.ItemContainer5.BackgroundStyle.Class = "RibbonFileMenuContainer";
			this.ItemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.ItemContainer5.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
			this.ItemContainer5.Name = "ItemContainer5";
			this.ItemContainer5.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { this.ItemContainer6, this.ItemContainer8 });
			// 
			// 
			// 
			this.ItemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// ItemContainer6
			// 
			// 
			// 
			// 
			this.ItemContainer6.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer";
			this.ItemContainer6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.ItemContainer6.ItemSpacing = 0;
			this.ItemContainer6.Name = "ItemContainer6";
			this.ItemContainer6.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { this.ItemContainer7 });
			// 
			// 
			// 
			this.ItemContainer6.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// ItemContainer7
			// 
			// 
			// 
			// 
			this.ItemContainer7.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer";
			this.ItemContainer7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.ItemContainer7.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
			this.ItemContainer7.MinimumSize = new System.Drawing.Size(120, 0);
			this.ItemContainer7.Name = "ItemContainer7";
			this.ItemContainer7.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { this.ButtonItem14, this.ButtonItem15, this.ButtonItem22 });
			// 
			// 
			// 
			this.ItemContainer7.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// ButtonItem14
			// 
			this.ButtonItem14.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
			this.ButtonItem14.Image = global::Contabilidad.My.Resources.Resources.doc_nuevo;
			this.ButtonItem14.ImageFixedSize = new System.Drawing.Size(32, 32);
			this.ButtonItem14.Name = "ButtonItem14";
			this.ButtonItem14.SubItemsExpandWidth = 24;
			this.ButtonItem14.Text = "&Nuevo";
			// 
			// ButtonItem15
			// 
			this.ButtonItem15.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
			this.ButtonItem15.Image = global::Contabilidad.My.Resources.Resources.guardar;
			this.ButtonItem15.ImageFixedSize = new System.Drawing.Size(28, 28);
			this.ButtonItem15.Name = "ButtonItem15";
			this.ButtonItem15.SubItemsExpandWidth = 24;
			this.ButtonItem15.Text = "&Guardar";
			this.ButtonItem15.Visible = false;
			// 
			// ButtonItem22
			// 
			this.ButtonItem22.BeginGroup = true;
			this.ButtonItem22.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
			this.ButtonItem22.Image = global::Contabilidad.My.Resources.Resources.eliminar1;
			this.ButtonItem22.ImageFixedSize = new System.Drawing.Size(32, 32);
			this.ButtonItem22.Name = "ButtonItem22";
			this.ButtonItem22.SubItemsExpandWidth = 24;
			this.ButtonItem22.Text = "&Eliminar";
			this.ButtonItem22.Visible = false;
			// 
			// ItemContainer8
			// 
			// 
			// 
			// 
			this.ItemContainer8.BackgroundStyle.Class = "RibbonFileMenuBottomContainer";
			this.ItemContainer8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.ItemContainer8.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right;
			this.ItemContainer8.Name = "ItemContainer8";
			this.ItemContainer8.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] { this.ButtonItem23 });
			// 
			// 
			// 
			this.ItemContainer8.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// ButtonItem23
			// 
			this.ButtonItem23.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
			this.ButtonItem23.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.ButtonItem23.Image = ((System.Drawing.Image)resources.GetObject("ButtonItem23.Image"));
			this.ButtonItem23.Name = "ButtonItem23";
			this.ButtonItem23.SubItemsExpandWidth = 24;
			this.ButtonItem23.Text = "&Salir";
			// 
			// Bar2
			// 
			this.Bar2.AntiAlias = true;
			this.Bar2.CanAutoHide = false;
			this.Bar2.CanCustomize = false;
			this.Bar2.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.Bar2.FadeEffect = true;
			this.Bar2.Font = new System.Drawing.Font("Segoe UI", 9f);
			this.Bar2.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] { this.lblInfo, this.lblnombrefantasia });
			this.Bar2.Location = new System.Drawing.Point(5, 250);
			this.Bar2.Name = "Bar2";
			this.Bar2.PaddingBottom = 0;
			this.Bar2.PaddingLeft = 0;
			this.Bar2.PaddingRight = 0;
			this.Bar2.PaddingTop = 0;
			this.Bar2.Size = new System.Drawing.Size(347, 17);
			this.Bar2.Stretch = true;
			this.Bar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.Bar2.TabIndex = 108;
			this.Bar2.TabStop = false;
			this.Bar2.Text = "Bar2";
			// 
			// lblInfo
			// 
			this.lblInfo.Name = "lblInfo";
			// 
			// lblnombrefantasia
			// 
			this.lblnombrefantasia.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far;
			this.lblnombrefantasia.Name = "lblnombrefantasia";
			this.lblnombrefantasia.Text = "LabelItem2";
			// 
			// txtBienDesdeDepreciacion
			// 
			// 
			// 
			// 
			this.txtBienDesdeDepreciacion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.txtBienDesdeDepreciacion.ButtonCustom.Image = ((System.Drawing.Image)resources.GetObject("txtBienDesdeDepreciacion.ButtonCustom.Image"));
			this.txtBienDesdeDepreciacion.ButtonCustom.Visible = true;
			this.txtBienDesdeDepreciacion.Font = new System.Drawing.Font("Microsoft Sans Serif", 10.2f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Conversions.ToByte("0"));
			this.txtBienDesdeDepreciacion.Location = new System.Drawing.Point(84, 4);
			this.txtBienDesdeDepreciacion.Name = "txtBienDesdeDepreciacion";
			this.txtBienDesdeDepreciacion.Size = new System.Drawing.Size(80, 22);
			this.txtBienDesdeDepreciacion.TabIndex = 2;
			this.txtBienDesdeDepreciacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// TxtBienHastaDepreciacion
			// 
			// 
			// 
			// 
			this.TxtBienHastaDepreciacion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.TxtBienHastaDepreciacion.ButtonCustom.Image = ((System.Drawing.Image)resources.GetObject("TxtBienHastaDepreciacion.ButtonCustom.Image"));
			this.TxtBienHastaDepreciacion.ButtonCustom.Visible = true;
			this.TxtBienHastaDepreciacion.Font = new System.Drawing.Font("Microsoft Sans Serif", 10.2f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Conversions.ToByte("0"));
			this.TxtBienHastaDepreciacion.Location = new System.Drawing.Point(84, 32);
			this.TxtBienHastaDepreciacion.Name = "TxtBienHastaDepreciacion";
			this.TxtBienHastaDepreciacion.Size = new System.Drawing.Size(80, 22);
			this.TxtBienHastaDepreciacion.TabIndex = 4;
			this.TxtBienHastaDepreciacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// LabelX22
			// 
			// 
			// 
			// 
			this.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.LabelX22.AutoSize = true;
			this.LabelX22.BackColor = System.Drawing.Color.Transparent;
			this.LabelX22.Location = new System.Drawing.Point(5, 32);
			this.LabelX22.Name = "LabelX22";
			this.LabelX22.Size = new System.Drawing.Size(56, 15);
			this.LabelX22.TabIndex = 111;
			this.LabelX22.Text = "Bien Hasta";
			// 
			// LabelX1
			// 
			// 
			// 
			// 
			this.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.LabelX1.AutoSize = true;
			this.LabelX1.BackColor = System.Drawing.Color.Transparent;
			this.LabelX1.Location = new System.Drawing.Point(5, 8);
			this.LabelX1.Name = "LabelX1";
			this.LabelX1.Size = new System.Drawing.Size(59, 15);
			this.LabelX1.TabIndex = 112;
			this.LabelX1.Text = "Bien Desde";
			// 
			// GroupPanel2
			// 
			this.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control;
			this.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.GroupPanel2.Controls.Add(this.LabelX3);
			this.GroupPanel2.Controls.Add(this.CmbMesDepreciacion);
			this.GroupPanel2.Controls.Add(this.LabelX4);
			this.GroupPanel2.Controls.Add(this.TxtPeriodoDepreciacion);
			this.GroupPanel2.IsShadowEnabled = true;
			this.GroupPanel2.Location = new System.Drawing.Point(5, 55);
			this.GroupPanel2.Name = "GroupPanel2";
			this.GroupPanel2.Size = new System.Drawing.Size(349, 32);
			// 
			// 
			// 
			this.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
			this.GroupPanel2.Style.BackColorGradientAngle = 90;
			this.GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
			this.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.GroupPanel2.Style.BorderBottomWidth = 1;
			this.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
			this.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.GroupPanel2.Style.BorderLeftWidth = 1;
			this.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.GroupPanel2.Style.BorderRightWidth = 1;
			this.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
			this.GroupPanel2.Style.BorderTopWidth = 1;
			this.GroupPanel2.Style.CornerDiameter = 4;
			this.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded;
			this.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
			this.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText;
			this.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
			// 
			// 
			// 
			this.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// 
			// 
			this.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.GroupPanel2.TabIndex = 113;
			// 
			// LabelX3
			// 
			// 
			// 
			// 
			this.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.LabelX3.AutoSize = true;
			this.LabelX3.BackColor = System.Drawing.Color.Transparent;
			this.LabelX3.Location = new System.Drawing.Point(9, 3);
			this.LabelX3.Name = "LabelX3";
			this.LabelX3.Size = new System.Drawing.Size(23, 15);
			this.LabelX3.TabIndex = 116;
			this.LabelX3.Text = "Mes";
			// 
			// CmbMesDepreciacion
			// 
			this.CmbMesDepreciacion.FormattingEnabled = true;
			this.CmbMesDepreciacion.Items.AddRange(new object[] { "TODOS", "ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE" });
			this.CmbMesDepreciacion.Location = new System.Drawing.Point(47, 3);
			this.CmbMesDepreciacion.Name = "CmbMesDepreciacion";
			this.CmbMesDepreciacion.Size = new System.Drawing.Size(117, 21);
			this.CmbMesDepreciacion.TabIndex = 117;
			// 
			// LabelX4
			// 
			// 
			// 
			// 
			this.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.LabelX4.AutoSize = true;
			this.LabelX4.BackColor = System.Drawing.Color.Transparent;
			this.LabelX4.Location = new System.Drawing.Point(186, 5);
			this.LabelX4.Name = "LabelX4";
			this.LabelX4.Size = new System.Drawing.Size(40, 15);
			this.LabelX4.TabIndex = 119;
			this.LabelX4.Text = "Periodo";
			// 
			// TxtPeriodoDepreciacion
			// 
			this.TxtPeriodoDepreciacion.InterceptArrowKeys = false;
			this.TxtPeriodoDepreciacion.Location = new System.Drawing.Point(247, 4);
			this.TxtPeriodoDepreciacion.Maximum = new decimal(new int[] { 3000, 0, 0, 0 });
			this.TxtPeriodoDepreciacion.Name = "TxtPeriodoDepreciacion";
			this.TxtPeriodoDepreciacion.Size = new System.Drawing.Size(65, 20);
			this.TxtPeriodoDepreciacion.TabIndex = 118;
			this.TxtPeriodoDepreciacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
			// 
			// LabelX2
			// 
			// 
			// 
			// 
			this.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.LabelX2.AutoSize = true;
			this.LabelX2.BackColor = System.Drawing.Color.Transparent;
			this.LabelX2.Location = new System.Drawing.Point(5, 62);
			this.LabelX2.Name = "LabelX2";
			this.LabelX2.Size = new System.Drawing.Size(62, 15);
			this.LabelX2.TabIndex = 114;
			this.LabelX2.Text = "Uni Negocio";
			// 
			// CmbUniNegocioDepreciacion
			// 
			this.CmbUniNegocioDepreciacion.FormattingEnabled = true;
			this.CmbUniNegocioDepreciacion.Location = new System.Drawing.Point(84, 60);
			this.CmbUniNegocioDepreciacion.Name = "CmbUniNegocioDepreciacion";
			this.CmbUniNegocioDepreciacion.Size = new System.Drawing.Size(228, 21);
			this.CmbUniNegocioDepreciacion.TabIndex = 6;
			// 
			// GroupPanel1
			// 
			this.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control;
			this.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
			this.GroupPanel1.Controls.Add(this.TxtDescripcionH);
			this.GroupPanel1.Controls.Add(this.txtDescripcionBienD);
			this.GroupPanel1.Controls.Add(this.CmbUniNegocioDepreciacion);
			this.GroupPanel1.Controls.Add(this.TxtBienHastaDepreciacion);
			this.GroupPanel1.Controls.Add(this.LabelX2);
			this.GroupPanel1.Controls.Add(this.LabelX1);
			this.GroupPanel1.Controls.Add(this.LabelX22);
			this.GroupPanel1.Controls.Add(this.txtBienDesdeDepreciacion);
			this.GroupPanel1.IsShadowEnabled = true;
			this.GroupPanel1.Location = new System.Drawing.Point(5, 102);
			this.GroupPanel1.Name = "GroupPanel1";
			this.GroupPanel1.Size = new System.Drawing.Size(349, 100);
			// 
			// 
			// 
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
			this.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText;
			this.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near;
			// 
			// 
			// 
			this.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			// 
			// 
			// 
			this.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
			this.GroupPanel1.TabIndex = 120;
			// 
			// TxtDescripcionH
			// 
			this.TxtDescripcionH.Location = new System.Drawing.Point(186, 34);
			this.TxtDescripcionH.Name = "TxtDescripcionH";
			this.TxtDescripcionH.Size = new System.Drawing.Size(126, 20);
			this.TxtDescripcionH.TabIndex = 5;
			// 
			// txtDescripcionBienD
			// 
			this.txtDescripcionBienD.Location = new System.Drawing.Point(186, 5);
			this.txtDescripcionBienD.Name = "txtDescripcionBienD";
			this.txtDescripcionBienD.Size = new System.Drawing.Size(126, 20);
			this.txtDescripcionBienD.TabIndex = 3;
			// 
			// ButtonX2
			// 
			this.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			this.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
			this.ButtonX2.Location = new System.Drawing.Point(255, 220);
			this.ButtonX2.Name = "ButtonX2";
			this.ButtonX2.Size = new System.Drawing.Size(75, 23);
			this.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			this.ButtonX2.TabIndex = 121;
			this.ButtonX2.Text = "Procesar";
			// 
			// FrmGeneraDepreciacion
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(357, 269);
			this.Controls.Add(this.ButtonX2);
			this.Controls.Add(this.GroupPanel1);
			this.Controls.Add(this.GroupPanel2);
			this.Controls.Add(this.Bar2);
			this.Controls.Add(this.RibbonControl2);
			this.EnableGlass = false;
			this.FlattenMDIBorder = false;
			this.Name = "FrmGeneraDepreciacion";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Generar Depreciación";
			((System.ComponentModel.ISupportInitialize)this.Bar2).EndInit();
			this.GroupPanel2.ResumeLayout(false);
			this.GroupPanel2.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.TxtPeriodoDepreciacion).EndInit();
			this.GroupPanel1.ResumeLayout(false);
			this.GroupPanel1.PerformLayout();
			this.ResumeLayout(false);
		}

		internal virtual DevComponents.DotNetBar.RibbonControl RibbonControl2 { get; set; }
		internal virtual DevComponents.DotNetBar.Office2007StartButton Office2007StartButton2 { get; set; }
		internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer5 { get; set; }
		internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer6 { get; set; }
		internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer7 { get; set; }
		internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem14 { get; set; }
		internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem15 { get; set; }
		internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem22 { get; set; }
		internal virtual DevComponents.DotNetBar.ItemContainer ItemContainer8 { get; set; }
		internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem23 { get; set; }
		internal virtual DevComponents.DotNetBar.Bar Bar2 { get; set; }
		internal virtual DevComponents.DotNetBar.LabelItem lblInfo { get; set; }
		internal virtual DevComponents.DotNetBar.Controls.TextBoxX txtBienDesdeDepreciacion { get; set; }
		internal virtual DevComponents.DotNetBar.Controls.TextBoxX TxtBienHastaDepreciacion { get; set; }
		internal virtual DevComponents.DotNetBar.LabelX LabelX22 { get; set; }
		internal virtual DevComponents.DotNetBar.LabelX LabelX1 { get; set; }
		internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel2 { get; set; }
		internal virtual DevComponents.DotNetBar.LabelX LabelX2 { get; set; }
		internal virtual System.Windows.Forms.ComboBox CmbUniNegocioDepreciacion { get; set; }
		internal virtual System.Windows.Forms.ComboBox CmbMesDepreciacion { get; set; }
		internal virtual DevComponents.DotNetBar.LabelX LabelX3 { get; set; }
		internal virtual System.Windows.Forms.NumericUpDown TxtPeriodoDepreciacion { get; set; }
		internal virtual DevComponents.DotNetBar.LabelX LabelX4 { get; set; }
		internal virtual DevComponents.DotNetBar.Controls.GroupPanel GroupPanel1 { get; set; }
		internal virtual System.Windows.Forms.TextBox TxtDescripcionH { get; set; }
		internal virtual System.Windows.Forms.TextBox txtDescripcionBienD { get; set; }
		internal virtual DevComponents.DotNetBar.ButtonX ButtonX2 { get; set; }
		internal virtual DevComponents.DotNetBar.LabelItem lblnombrefantasia { get; set; }
	}
}
