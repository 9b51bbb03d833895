/*
 * Builds a monthly tax-return workbook from a chosen year, month, IPC percentage and PPM value. On
 * load the form fills the period from stored parameters. The Generar button runs GeneraArchivo,
 * which calls one stored procedure for the period and aggregates its four result sets with
 * DataTable.Compute into object fields. It then copies an Excel template to a path the user picks
 * and writes the figures into two sheets through COM automation. Finally it saves, opens the file
 * in a separate Excel process and kills the hidden automation instance through KillExcel.
 * NullToLong turns the DBNull an empty Sum returns into 0.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using CifraSol;
using Contabilidad;
using DevComponents.DotNetBar;
using DevComponents.Editors;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using SIMPLE_API;
using DataTable = System.Data.DataTable;
using Excel = Microsoft.Office.Interop.Excel;

namespace Contabilidad
{
    /// <summary>
    /// Fixed-size window, since its minimum and maximum sizes are both 308x257. Its object fields
    /// hold Compute results, which stay boxed as object until NullToLong converts them when the
    /// cells are written.
    /// </summary>
    [DesignerGenerated]
    public class FrmFormulario29 : Office2007Form
    {
        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.Label Label4;
        internal IntegerInput TxtAño;
        internal System.Windows.Forms.Label Label15;
        /// <summary>
        /// The item order matters because index 0 is ENERO, so SelectedIndex + 1 is the month
        /// number. With no selection SelectedIndex is -1, so the month sent and written becomes 0.
        /// </summary>
        internal System.Windows.Forms.ComboBox CmbMes;
        internal ButtonX ButtonX3;
        internal System.Windows.Forms.Label Label1;
        /// <summary>
        /// The percentage applied to AA82. With the default 0.2, every 100 in AA82 yields 0.2 in
        /// AA83.
        /// </summary>
        internal DoubleInput TxtIPC;
        internal System.Windows.Forms.Label Label2;
        /// <summary>
        /// Status text for the generation steps. It is hidden on load, made visible when generation
        /// starts and emptied in the finally block.
        /// </summary>
        internal System.Windows.Forms.Label LblInfo;
        internal RibbonBar RibbonBar1;
        internal ItemContainer ItemContainer1;
        internal ItemContainer ItemContainer2;
        internal GalleryContainer GalleryContainer1;
        internal LabelItem labelItem8;
        internal ItemContainer ItemContainer3;
        internal ButtonItem ButtonItem7;
        internal ButtonItem ButtonItem6;
        internal ButtonItem ButtonItem5;
        internal ButtonItem ButtonItem4;
        internal ButtonItem ButtonItem3;
        internal ButtonItem ButtonItem2;
        internal GalleryContainer GalleryContainer2;
        internal LabelItem LabelItem1;
        /// <summary>
        /// Written unchanged into T67 of the first sheet. Its default is 5.
        /// </summary>
        internal DoubleInput TxtPPM;
        internal System.Windows.Forms.Label Label3;
        internal Bar Bar2;
        internal LabelItem LabelItem2;
        /// <summary>
        /// Aligned Far in the bottom bar, so the company name sits at its right edge.
        /// </summary>
        internal LabelItem lblnombrefantasia;

        /// <summary>
        /// Created and read once in the Load handler. Only Periodo and Mes are taken from it here.
        /// </summary>
        private ClsParametrosCon parametros;
        private object Cant_Exportaciones;
        private object Cant_Facturas;
        private object Cant_Boletas;
        private object Cant_NotasDebito;
        private object Cant_NotasCredito;
        private object Cant_Credito;
        private object Cant_Debito;
        private object Sum_Exportaciones;
        private object Sum_DebitoExento;
        private object Sum_CreditoExento;
        private object Iva_Facturas;
        private object Iva_Boletas;
        private object Iva_NotasDebito;
        private object Iva_NotasCredito;
        private object Total_Debitos;
        private object VIva_Facturas;
        private object VIva_Boletas;
        private object VIva_NotasDebito;
        private object VIva_NotasCredito;
        private object CIva_Boletas;
        private object CIva_NotasDebito;
        private object CIva_NotasCredito;
        private object CIva_NotasDebitoElectConDerecho;
        private object CIva_NotasDebitoConDerecho;
        private object CIva_NotasCreditoConDerecho;
        private object CIva_NotasDebitoSinDerecho;
        private object CIva_NotasCreditoSinDerecho;
        /// <summary>
        /// In GeneraArchivo, fields starting with V are filled from the sales table and those
        /// starting with C from the purchase table. Cant values come from Count and Neto or Iva
        /// values from Sum.
        /// </summary>
        private object VCant_Exportaciones;
        private object VCant_Facturas;
        private object VCant_Boletas;
        private object VCant_NotasCredito;
        private object VCant_NotasDebito;
        private object VCant_Debito;
        private object VCant_Credito;
        private object VNeto_Exportaciones;
        private object VNeto_DebitoExento;
        private object VNeto_CreditoExento;
        private object CCant_Exportaciones;
        private object CCant_Facturas;
        private object CCant_Boletas;
        private object CCant_NotasDebito;
        private object CCant_NotasCredito;
        private object CCant_Debito;
        private object CCant_Credito;
        private object CNeto_FacturasSinDerecho;
        private object CNeto_DebitoExentoSinDerecho;
        private object CNeto_CreditoExentoSinDerecho;
        private object CIva_NotasCreditoElectConDerecho;
        private object CIva_FactElectConDerecho;
        private object CIva_FActElectSinDerecho;
        private object CIva_NotasDebitoElectSinDerecho;
        private object CIva_NotasCreditoElectSinDerecho;
        private object CCant_FacturasConderecho;
        private object CCant_NotasDebitoConderecho;
        private object CCant_NotasCreditoConderecho;
        private object CCant_FacturasSinderecho;
        private object CCant_NotasDebitoSinderecho;
        private object CCant_NotasCreditoSinderecho;
        private object VNeto_FactExentas;
        private object VCant_FacturasExentas;
        private object VNeto_FacturasExentas;
        private object VNeto_Debito;
        private object VNeto_Credito;
        private object CNeto_FacturasConDerecho;
        private object CNeto_FacturasExentasConDerecho;
        private object CNeto_NotasDebitoConDerecho;
        private object CNeto_NotasCreditoConDerecho;
        private object CNeto_FacturasExentasSinDerecho;
        private object CNeto_NotasDebitoSinDerecho;
        private object CNeto_NotasCreditoSinDerecho;
        private object CCant_FacturasAfectaConderecho;
        private object CCant_FacturasExentaConderecho;
        private object CCant_FacturasAfectaSinderecho;
        private object CCant_FacturasExentaSinderecho;
        private object CIva_FacturasConDerecho;
        private object CIva_FacturasSinDerecho;
        private object CNeto_FacturasAfectasSinDerecho;
        /// <summary>
        /// Sums over every purchase row, added together into O67.
        /// </summary>
        private object TotalAfectos;
        private object TotalExentos;
        /// <summary>
        /// Computed from the purchase table, not the sales table, and written to N54 on the second
        /// sheet.
        /// </summary>
        private object VRetencionFacturaCompra;

        public FrmFormulario29()
        {
            // Load is attached before InitializeComponent, and it reads the company name and the
            // default period when the form first shows.
            Load += FmrFormulario29_Load;
            // Creates the controls and wires ButtonX3.Click to ButtonX3_Click, the only path to
            // GeneraArchivo.
            InitializeComponent();
        }

        [DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // components is never assigned in this class, so this null check keeps Dispose
                // from dereferencing it.
                if (disposing && components != null)
                    components.Dispose();
            }
            finally
            {
                // Placed in finally so the base form is disposed even if disposing the components
                // throws.
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Each BeginInit on the DotNetBar inputs and the bar is paired with an EndInit at the end,
        /// and SuspendLayout with ResumeLayout. This way property changes are applied as one batch
        /// instead of relayouting after each setter.
        /// </summary>
        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmFormulario29));
            Label4 = new System.Windows.Forms.Label();
            TxtAño = new IntegerInput();
            Label15 = new System.Windows.Forms.Label();
            CmbMes = new System.Windows.Forms.ComboBox();
            ButtonX3 = new ButtonX();
            Label1 = new System.Windows.Forms.Label();
            TxtIPC = new DoubleInput();
            Label2 = new System.Windows.Forms.Label();
            LblInfo = new System.Windows.Forms.Label();
            RibbonBar1 = new RibbonBar();
            ItemContainer1 = new ItemContainer();
            ItemContainer2 = new ItemContainer();
            GalleryContainer1 = new GalleryContainer();
            labelItem8 = new LabelItem();
            ItemContainer3 = new ItemContainer();
            ButtonItem7 = new ButtonItem();
            ButtonItem6 = new ButtonItem();
            ButtonItem5 = new ButtonItem();
            ButtonItem4 = new ButtonItem();
            ButtonItem3 = new ButtonItem();
            ButtonItem2 = new ButtonItem();
            GalleryContainer2 = new GalleryContainer();
            LabelItem1 = new LabelItem();
            TxtPPM = new DoubleInput();
            Label3 = new System.Windows.Forms.Label();
            Bar2 = new Bar();
            LabelItem2 = new LabelItem();
            lblnombrefantasia = new LabelItem();
            ((System.ComponentModel.ISupportInitialize)TxtAño).BeginInit();
            ((System.ComponentModel.ISupportInitialize)TxtIPC).BeginInit();
            ((System.ComponentModel.ISupportInitialize)TxtPPM).BeginInit();
            ((System.ComponentModel.ISupportInitialize)Bar2).BeginInit();
            SuspendLayout();
            //
            // Label4
            //
            Label4.AutoSize = true;
            Label4.BackColor = System.Drawing.Color.Transparent;
            Label4.Location = new System.Drawing.Point(-48, 125);
            Label4.Name = "Label4";
            Label4.Size = new System.Drawing.Size(26, 13);
            Label4.TabIndex = 4;
            Label4.Text = "Año";
            //
            // TxtAño
            //
            TxtAño.BackColor = System.Drawing.Color.White;
            TxtAño.BackgroundStyle.Class = "DateTimeInputBackground";
            TxtAño.BackgroundStyle.CornerType = eCornerType.Square;
            TxtAño.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center;
            TxtAño.Location = new System.Drawing.Point(120, 12);
            TxtAño.MaxValue = 2100;
            TxtAño.MinValue = 1901;
            TxtAño.Name = "TxtAño";
            TxtAño.ShowUpDown = true;
            TxtAño.Size = new System.Drawing.Size(50, 20);
            TxtAño.TabIndex = 5;
            TxtAño.Value = 2000;
            //
            // Label15
            //
            Label15.AutoSize = true;
            Label15.BackColor = System.Drawing.Color.Transparent;
            Label15.Location = new System.Drawing.Point(44, 42);
            Label15.Name = "Label15";
            Label15.Size = new System.Drawing.Size(27, 13);
            Label15.TabIndex = 6;
            Label15.Text = "Mes";
            //
            // CmbMes
            //
            CmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            CmbMes.FormattingEnabled = true;
            CmbMes.Items.AddRange(new object[] { "ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE" });
            CmbMes.Location = new System.Drawing.Point(120, 38);
            CmbMes.Name = "CmbMes";
            CmbMes.Size = new System.Drawing.Size(124, 21);
            CmbMes.TabIndex = 7;
            //
            // ButtonX3
            //
            ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            ButtonX3.ColorTable = eButtonColor.OrangeWithBackground;
            ButtonX3.Location = new System.Drawing.Point(208, 158);
            ButtonX3.Name = "ButtonX3";
            ButtonX3.Size = new System.Drawing.Size(72, 23);
            ButtonX3.Style = eDotNetBarStyle.StyleManagerControlled;
            ButtonX3.TabIndex = 46;
            ButtonX3.Text = "Generar";
            ButtonX3.Click += ButtonX3_Click;
            //
            // Label1
            //
            Label1.AutoSize = true;
            Label1.BackColor = System.Drawing.Color.Transparent;
            Label1.Location = new System.Drawing.Point(44, 75);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(24, 13);
            Label1.TabIndex = 48;
            Label1.Text = "IPC";
            //
            // TxtIPC
            //
            TxtIPC.BackgroundStyle.Class = "DateTimeInputBackground";
            TxtIPC.BackgroundStyle.CornerType = eCornerType.Square;
            TxtIPC.ButtonFreeText.Shortcut = eShortcut.F2;
            TxtIPC.Increment = 1d;
            TxtIPC.Location = new System.Drawing.Point(120, 75);
            TxtIPC.Name = "TxtIPC";
            TxtIPC.ShowUpDown = true;
            TxtIPC.Size = new System.Drawing.Size(80, 20);
            TxtIPC.TabIndex = 49;
            TxtIPC.Value = 0.2;
            //
            // Label2
            //
            Label2.AutoSize = true;
            Label2.BackColor = System.Drawing.Color.Transparent;
            Label2.Location = new System.Drawing.Point(44, 12);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(43, 13);
            Label2.TabIndex = 50;
            Label2.Text = "Periodo";
            //
            // LblInfo
            //
            LblInfo.AutoSize = true;
            LblInfo.BackColor = System.Drawing.Color.Transparent;
            LblInfo.Location = new System.Drawing.Point(0, 158);
            LblInfo.Name = "LblInfo";
            LblInfo.Size = new System.Drawing.Size(24, 13);
            LblInfo.TabIndex = 51;
            LblInfo.Text = "IPC";
            //
            // RibbonBar1
            //
            RibbonBar1.AutoOverflowEnabled = true;
            RibbonBar1.BackgroundMouseOverStyle.CornerType = eCornerType.Square;
            RibbonBar1.BackgroundStyle.CornerType = eCornerType.Square;
            RibbonBar1.ContainerControlProcessDialogKey = true;
            RibbonBar1.Dock = System.Windows.Forms.DockStyle.Left;
            RibbonBar1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            RibbonBar1.Location = new System.Drawing.Point(3, 0);
            RibbonBar1.Name = "RibbonBar1";
            RibbonBar1.Size = new System.Drawing.Size(100, 121);
            RibbonBar1.Style = eDotNetBarStyle.StyleManagerControlled;
            RibbonBar1.TabIndex = 0;
            RibbonBar1.TitleStyle.CornerType = eCornerType.Square;
            RibbonBar1.TitleStyleMouseOver.CornerType = eCornerType.Square;
            //
            // ItemContainer1
            //
            ItemContainer1.BackgroundStyle.Class = "RibbonFileMenuContainer";
            ItemContainer1.BackgroundStyle.CornerType = eCornerType.Square;
            ItemContainer1.LayoutOrientation = eOrientation.Vertical;
            ItemContainer1.Name = "ItemContainer1";
            ItemContainer1.TitleStyle.CornerType = eCornerType.Square;
            //
            // ItemContainer2
            //
            ItemContainer2.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer";
            ItemContainer2.BackgroundStyle.CornerType = eCornerType.Square;
            ItemContainer2.ItemSpacing = 0;
            ItemContainer2.Name = "ItemContainer2";
            ItemContainer2.TitleStyle.CornerType = eCornerType.Square;
            //
            // GalleryContainer1
            //
            GalleryContainer1.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer";
            GalleryContainer1.BackgroundStyle.CornerType = eCornerType.Square;
            GalleryContainer1.EnableGalleryPopup = false;
            GalleryContainer1.LayoutOrientation = eOrientation.Vertical;
            GalleryContainer1.MinimumSize = new System.Drawing.Size(180, 240);
            GalleryContainer1.MultiLine = false;
            GalleryContainer1.Name = "GalleryContainer1";
            GalleryContainer1.PopupUsesStandardScrollbars = false;
            GalleryContainer1.TitleStyle.CornerType = eCornerType.Square;
            //
            // labelItem8
            //
            labelItem8.BorderSide = eBorderSide.Bottom;
            labelItem8.BorderType = eBorderType.Etched;
            labelItem8.CanCustomize = false;
            labelItem8.ForeColor = System.Drawing.SystemColors.ControlText;
            labelItem8.Name = "labelItem8";
            labelItem8.PaddingBottom = 2;
            labelItem8.PaddingTop = 2;
            labelItem8.Stretch = true;
            labelItem8.Text = "Recent Documents";
            //
            // ItemContainer3
            //
            ItemContainer3.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer";
            ItemContainer3.BackgroundStyle.CornerType = eCornerType.Square;
            ItemContainer3.LayoutOrientation = eOrientation.Vertical;
            ItemContainer3.MinimumSize = new System.Drawing.Size(120, 0);
            ItemContainer3.Name = "ItemContainer3";
            ItemContainer3.TitleStyle.CornerType = eCornerType.Square;
            //
            // ButtonItem7
            //
            ButtonItem7.BeginGroup = true;
            ButtonItem7.ButtonStyle = eButtonStyle.ImageAndText;
            ButtonItem7.Image = (System.Drawing.Image)resources.GetObject("ButtonItem7.Image");
            ButtonItem7.Name = "ButtonItem7";
            ButtonItem7.SubItemsExpandWidth = 24;
            ButtonItem7.Text = "&Close";
            //
            // ButtonItem6
            //
            ButtonItem6.ButtonStyle = eButtonStyle.ImageAndText;
            ButtonItem6.Image = (System.Drawing.Image)resources.GetObject("ButtonItem6.Image");
            ButtonItem6.Name = "ButtonItem6";
            ButtonItem6.SubItemsExpandWidth = 24;
            ButtonItem6.Text = "&Print...";
            //
            // ButtonItem5
            //
            ButtonItem5.BeginGroup = true;
            ButtonItem5.ButtonStyle = eButtonStyle.ImageAndText;
            ButtonItem5.Image = (System.Drawing.Image)resources.GetObject("ButtonItem5.Image");
            ButtonItem5.Name = "ButtonItem5";
            ButtonItem5.SubItemsExpandWidth = 24;
            ButtonItem5.Text = "S&hare...";
            //
            // ButtonItem4
            //
            ButtonItem4.ButtonStyle = eButtonStyle.ImageAndText;
            ButtonItem4.Image = (System.Drawing.Image)resources.GetObject("ButtonItem4.Image");
            ButtonItem4.Name = "ButtonItem4";
            ButtonItem4.SubItemsExpandWidth = 24;
            ButtonItem4.Text = "&Save...";
            //
            // ButtonItem3
            //
            ButtonItem3.ButtonStyle = eButtonStyle.ImageAndText;
            ButtonItem3.Image = (System.Drawing.Image)resources.GetObject("ButtonItem3.Image");
            ButtonItem3.Name = "ButtonItem3";
            ButtonItem3.SubItemsExpandWidth = 24;
            ButtonItem3.Text = "&Open...";
            //
            // ButtonItem2
            //
            ButtonItem2.ButtonStyle = eButtonStyle.ImageAndText;
            ButtonItem2.Image = (System.Drawing.Image)resources.GetObject("ButtonItem2.Image");
            ButtonItem2.Name = "ButtonItem2";
            ButtonItem2.SubItemsExpandWidth = 24;
            ButtonItem2.Text = "&New";
            //
            // GalleryContainer2
            //
            GalleryContainer2.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer";
            GalleryContainer2.BackgroundStyle.CornerType = eCornerType.Square;
            GalleryContainer2.EnableGalleryPopup = false;
            GalleryContainer2.LayoutOrientation = eOrientation.Vertical;
            GalleryContainer2.MinimumSize = new System.Drawing.Size(180, 240);
            GalleryContainer2.MultiLine = false;
            GalleryContainer2.Name = "GalleryContainer2";
            GalleryContainer2.PopupUsesStandardScrollbars = false;
            GalleryContainer2.TitleStyle.CornerType = eCornerType.Square;
            //
            // LabelItem1
            //
            LabelItem1.BorderSide = eBorderSide.Bottom;
            LabelItem1.BorderType = eBorderType.Etched;
            LabelItem1.CanCustomize = false;
            LabelItem1.ForeColor = System.Drawing.SystemColors.ControlText;
            LabelItem1.Name = "LabelItem1";
            //
            // TxtPPM
            //
            TxtPPM.BackgroundStyle.Class = "DateTimeInputBackground";
            TxtPPM.BackgroundStyle.CornerType = eCornerType.Square;
            TxtPPM.ButtonFreeText.Shortcut = eShortcut.F2;
            TxtPPM.Increment = 1d;
            TxtPPM.Location = new System.Drawing.Point(120, 101);
            TxtPPM.Name = "TxtPPM";
            TxtPPM.ShowUpDown = true;
            TxtPPM.Size = new System.Drawing.Size(80, 20);
            TxtPPM.TabIndex = 53;
            TxtPPM.Value = 5d;
            //
            // Label3
            //
            Label3.AutoSize = true;
            Label3.BackColor = System.Drawing.Color.Transparent;
            Label3.Location = new System.Drawing.Point(47, 108);
            Label3.Name = "Label3";
            Label3.Size = new System.Drawing.Size(30, 13);
            Label3.TabIndex = 52;
            Label3.Text = "PPM";
            //
            // Bar2
            //
            Bar2.AntiAlias = true;
            Bar2.CanAutoHide = false;
            Bar2.CanCustomize = false;
            Bar2.Dock = System.Windows.Forms.DockStyle.Bottom;
            Bar2.FadeEffect = true;
            Bar2.Font = new System.Drawing.Font("Segoe UI", 9F);
            Bar2.Items.AddRange(new BaseItem[] { LabelItem2, lblnombrefantasia });
            Bar2.Location = new System.Drawing.Point(0, 201);
            Bar2.Name = "Bar2";
            Bar2.PaddingBottom = 0;
            Bar2.PaddingLeft = 0;
            Bar2.PaddingRight = 0;
            Bar2.PaddingTop = 0;
            Bar2.Size = new System.Drawing.Size(292, 17);
            Bar2.Stretch = true;
            Bar2.Style = eDotNetBarStyle.StyleManagerControlled;
            Bar2.TabIndex = 54;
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
            lblnombrefantasia.ItemAlignment = eItemAlignment.Far;
            lblnombrefantasia.Name = "lblnombrefantasia";
            lblnombrefantasia.Text = "LabelItem2";
            //
            // FrmFormulario29
            //
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(292, 218);
            Controls.Add(Bar2);
            Controls.Add(TxtPPM);
            Controls.Add(Label3);
            Controls.Add(LblInfo);
            Controls.Add(Label2);
            Controls.Add(TxtIPC);
            Controls.Add(Label1);
            Controls.Add(ButtonX3);
            Controls.Add(Label4);
            Controls.Add(TxtAño);
            Controls.Add(Label15);
            Controls.Add(CmbMes);
            DoubleBuffered = true;
            EnableGlass = false;
            FlattenMDIBorder = false;
            MaximumSize = new System.Drawing.Size(308, 257);
            MinimumSize = new System.Drawing.Size(308, 257);
            Name = "FrmFormulario29";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "Generación Formulario 29";
            ((System.ComponentModel.ISupportInitialize)TxtAño).EndInit();
            ((System.ComponentModel.ISupportInitialize)TxtIPC).EndInit();
            ((System.ComponentModel.ISupportInitialize)TxtPPM).EndInit();
            ((System.ComponentModel.ISupportInitialize)Bar2).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>
        /// Runs once before the form is first shown, so the status bar and period controls are
        /// filled before the user can press Generar.
        /// </summary>
        private void FmrFormulario29_Load(object sender, EventArgs e)
        {

            // The surrounding b tags make DotNetBar render the company name in bold in the status
            // bar.
            lblnombrefantasia.Text = "<b>" + Contabilidad.My.MyProject.Forms.FrmMenuPrincipal.unRegistro.nombrefantasia.ToUpper() + "</b>";
            // The stored year and month become the form's defaults.
            parametros = new ClsParametrosCon(MdlVariables.StrCon);
            // Leer loads the stored values from the database named by MdlVariables.StrCon. Periodo
            // and Mes are read only after this call.
            parametros.Leer();
            TxtAño.Value = parametros.Periodo;
            // parametros.Mes is 1-based and the combo index is 0-based. A Mes outside 1..12 makes
            // this assignment throw.
            CmbMes.SelectedIndex = parametros.Mes - 1;
            // LblInfo keeps its designer text "IPC" until GeneraArchivo replaces it, so it stays
            // hidden until then.
            LblInfo.Visible = false;
        }
        /// <summary>
        /// Runs on the UI thread. The form stays unresponsive during the query and the Excel work,
        /// except at the DoEvents calls inside GeneraArchivo.
        /// </summary>
        private void ButtonX3_Click(object sender, EventArgs e)
        {
            GeneraArchivo();
        }
        /// <summary>
        /// Runs in order: query the period, aggregate in memory, ask for a destination, copy the
        /// template, fill cells, save, open for the user and clean up Excel. Any exception goes to
        /// the single catch, which logs it and kills the automation instance if one exists.
        /// </summary>
        private void GeneraArchivo()
        {
            // Declared outside the try and starting as null, so the catch can tell whether Excel
            // was started before the failure.
            Excel.Application Ap = default;
            ClsConexion unxCls;
            try
            {
                LblInfo.Visible = true;
                LblInfo.Text = "Cargando Datos...";

                unxCls = new ClsConexion();

                var con = new SqlConnection(MdlVariables.StrCon);
                con.Open();
                // The adapter is created with empty command text. The text and parameters are set
                // before Fill runs.
                var da = new SqlDataAdapter("", con);
                // The stored procedure must return four result sets in this order: purchases,
                // sales, withholdings, then payroll details. The tables below are taken by
                // position.
                da.SelectCommand.CommandText = "[dbo].[sp_ConFormulario29] @periodo, @mes";
                // AddWithValue infers the SQL type from the boxed int value of the year control.
                da.SelectCommand.Parameters.AddWithValue("@periodo", TxtAño.Value);
                // The month is sent 1 to 12 because the combo index is 0-based.
                da.SelectCommand.Parameters.AddWithValue("@mes", CmbMes.SelectedIndex + 1);
                // Fill adds one DataTable per result set in the order they arrive. If the
                // procedure returns fewer than four sets, Tables[3] throws and the catch handles
                // it.
                var resultado = new DataSet();
                da.Fill(resultado);
                var tablaCompra = resultado.Tables[0];
                var tablaVenta = resultado.Tables[1];
                var tablaRetenciones = resultado.Tables[2];
                var tablaDetalles = resultado.Tables[3];

                //VARIABLES DE VENTAS
                //Formulario 29
                //Variables que solo se cuentan--------------------
                VCant_Exportaciones = tablaVenta.Compute("Count(correlativo)", "tipo_documento IN (101)");
                // Each pair of document types is counted together as one category of the return.
                VCant_FacturasExentas = tablaVenta.Compute("Count(correlativo)", "tipo_documento IN (32,34)");
                // Filters are integer IN lists on tipo_documento. A row whose type appears in none
                // of the lists is counted in no category.
                VCant_Facturas = tablaVenta.Compute("Count(correlativo)", "tipo_documento IN (30,33)");
                VCant_Boletas = tablaVenta.Compute("Count(correlativo)", "tipo_documento IN (35,39)");
                VCant_NotasDebito = tablaVenta.Compute("Count(correlativo)", "tipo_documento IN (55,56)");
                VCant_NotasCredito = tablaVenta.Compute("Count(correlativo)", "tipo_documento IN (60,61)");


                // Export and exempt sales are summed from monto_exento. Debit and credit notes are
                // summed from monto_afecto.
                VNeto_Exportaciones = tablaVenta.Compute("Sum(monto_exento)", "tipo_documento IN (101)");
                // Sum over no matching rows returns DBNull rather than 0, which is why every value
                // passes through NullToLong before use.
                VNeto_FacturasExentas = tablaVenta.Compute("Sum(monto_exento)", "tipo_documento IN (32,34)");
                VNeto_Debito = tablaVenta.Compute("Sum(monto_afecto)", "tipo_documento IN (55,56)");
                VNeto_Credito = tablaVenta.Compute("Sum(monto_afecto)", "tipo_documento IN (60,61)");

                // Sales VAT per category, later written to AA14 and AA16 through AA18.
                VIva_Facturas = tablaVenta.Compute("Sum(monto_iva)", "tipo_documento IN (30,33)");
                VIva_Boletas = tablaVenta.Compute("Sum(monto_iva)", "tipo_documento IN (35,39)");
                VIva_NotasDebito = tablaVenta.Compute("Sum(monto_iva)", "tipo_documento IN (55,56)");
                VIva_NotasCredito = tablaVenta.Compute("Sum(monto_iva)", "tipo_documento IN (60,61)");

                Total_Debitos = NullToLong(Iva_Facturas) + NullToLong(Iva_Boletas) + NullToLong(Iva_NotasDebito) + NullToLong(Iva_NotasCredito);

                //VARIABLES DE COMPRAS
                CIva_FacturasConDerecho = tablaCompra.Compute("Sum(monto_iva)", "tipo_documento IN (30,33) AND sinderechocredito =0");
                // sinderechocredito = 0 selects purchases with credit right and = 1 those without.
                // A row with any other value, or null, falls in neither group.
                CIva_NotasDebitoConDerecho = tablaCompra.Compute("Sum(monto_iva)", "tipo_documento IN (55,56) AND sinderechocredito =0");
                CIva_NotasCreditoConDerecho = tablaCompra.Compute("Sum(monto_iva)", "tipo_documento IN (60,61) AND sinderechocredito =0");
                // The single-code filters are subsets of the paired filters above, so each of
                // these values is at most the matching paired total.
                CIva_FactElectConDerecho = tablaCompra.Compute("Sum(monto_iva)", "tipo_documento IN (33) AND sinderechocredito =0");
                CIva_NotasDebitoElectConDerecho = tablaCompra.Compute("Sum(monto_iva)", "tipo_documento IN (56) AND sinderechocredito =0");
                CIva_NotasCreditoElectConDerecho = tablaCompra.Compute("Sum(monto_iva)", "tipo_documento IN (61) AND sinderechocredito =0");

                // Purchases without credit right are summed from monto_rec, not monto_iva.
                CIva_FacturasSinDerecho = tablaCompra.Compute("Sum(monto_rec)", "tipo_documento IN (30,33) AND sinderechocredito =1");
                CIva_NotasDebitoSinDerecho = tablaCompra.Compute("Sum(monto_rec)", "tipo_documento IN (55,56) AND sinderechocredito =1");
                CIva_NotasCreditoSinDerecho = tablaCompra.Compute("Sum(monto_rec)", "tipo_documento IN (60,61) AND sinderechocredito =1");
                CIva_FActElectSinDerecho = tablaCompra.Compute("Sum(monto_rec)", "tipo_documento IN (33) AND sinderechocredito =1");
                CIva_NotasDebitoElectSinDerecho = tablaCompra.Compute("Sum(monto_rec)", "tipo_documento IN (56) AND sinderechocredito =1");
                CIva_NotasCreditoElectSinDerecho = tablaCompra.Compute("Sum(monto_rec)", "tipo_documento IN (61) AND sinderechocredito =1");

                // The trailing space inside the filter string is ignored by the expression parser,
                // so these match the same rows as the filters without it.
                CCant_FacturasAfectaConderecho = tablaCompra.Compute("Count(correlativo)", "tipo_documento IN (30,33) AND sinderechocredito =0 ");
                CCant_FacturasExentaConderecho = tablaCompra.Compute("Count(correlativo)", "tipo_documento IN (32,34) AND sinderechocredito =0 ");

                // The taxable count without credit right feeds T32, next to its net amount in
                // AA32.
                CCant_FacturasAfectaSinderecho = tablaCompra.Compute("Count(correlativo)", "tipo_documento IN (30,33) AND sinderechocredito =1 ");
                CCant_FacturasExentaSinderecho = tablaCompra.Compute("Count(correlativo)", "tipo_documento IN (32,34) AND sinderechocredito =1 ");
                CCant_NotasDebitoSinderecho = tablaCompra.Compute("Count(correlativo)", "tipo_documento IN (55,56) AND sinderechocredito =1 ");
                CCant_NotasCreditoSinderecho = tablaCompra.Compute("Count(correlativo)", "tipo_documento IN (60,61) AND sinderechocredito =1 ");

                // These counts feed T39 for debit notes and T38 for credit notes. Credit notes
                // take the upper row.
                CCant_NotasDebitoConderecho = tablaCompra.Compute("Count(correlativo)", "tipo_documento IN (55,56) AND sinderechocredito =0");
                CCant_NotasCreditoConderecho = tablaCompra.Compute("Count(correlativo)", "tipo_documento IN (60,61) AND sinderechocredito =0 ");

                // Taxable categories sum monto_afecto, while the exempt invoices (32, 34) sum
                // monto_exento.
                CNeto_FacturasConDerecho = tablaCompra.Compute("Sum(monto_afecto)", "tipo_documento IN (30,33) AND sinderechocredito =0");
                CNeto_FacturasExentasConDerecho = tablaCompra.Compute("Sum(monto_exento)", "tipo_documento IN (32,34) AND sinderechocredito =0");
                CNeto_NotasDebitoConDerecho = tablaCompra.Compute("Sum(monto_afecto)", "tipo_documento IN (55,56) AND sinderechocredito =0");
                CNeto_NotasCreditoConDerecho = tablaCompra.Compute("Sum(monto_afecto)", "tipo_documento IN (60,61) AND sinderechocredito =0");

                CNeto_FacturasAfectasSinDerecho = tablaCompra.Compute("Sum(monto_afecto)", "tipo_documento IN (30,33) AND sinderechocredito =1");
                CNeto_FacturasExentasSinDerecho = tablaCompra.Compute("Sum(monto_exento)", "tipo_documento IN (32,34) AND sinderechocredito =1");
                CNeto_NotasDebitoSinDerecho = tablaCompra.Compute("Sum(monto_afecto)", "tipo_documento IN (55,56) AND sinderechocredito =1");
                CNeto_NotasCreditoSinDerecho = tablaCompra.Compute("Sum(monto_afecto)", "tipo_documento IN (60,61) AND sinderechocredito =1");

                // The filter "1=1" matches every row, so these are the totals of the whole
                // purchase table.
                TotalAfectos = tablaCompra.Compute("Sum(monto_afecto)", "1=1");
                TotalExentos = tablaCompra.Compute("Sum(monto_exento)", "1=1");
                // Withheld VAT comes only from the iva_ret column of document types 45 and 46.
                VRetencionFacturaCompra = tablaCompra.Compute("Sum(iva_ret)", "tipo_documento IN (45,46)");

                string Plantilla = @"D:\Formulario_29Plantilla.xlsm";
                // The application folder is combined with Informes and F29.xlsx. For an
                // application in C:\App this gives C:\App\Informes\F29.xlsx.
                string xSave = Contabilidad.My.MyProject.Application.Info.DirectoryPath;
                xSave = Path.Combine(xSave, "Informes");
                xSave = Path.Combine(xSave, "F29.xlsx");
                // The template actually used is F29.xlsx in the Informes folder under the
                // application directory.
                Plantilla = xSave;
                // The month is not zero-padded, so month 3 gives a name ending in _3, not _03.
                string per = Conversions.ToString(TxtAño.Value);
                string mes = Conversions.ToString(CmbMes.SelectedIndex + 1);
                var Guardar = new SaveFileDialog { FileName = $@"Formulario_29_{per}_{mes}" };
                // The dialog opens in the user's Documents folder.
                xSave = Environment.GetFolderPath(Environment.SpecialFolder.Personal);
                Guardar.InitialDirectory = xSave;
                Guardar.Filter = "Excel|*.xlsx";
                Guardar.Title = "Guardar Archivo Excel";
                LblInfo.Text = "";
                // DoEvents lets the label repaint before the modal dialog and the long Excel work
                // start.
                System.Windows.Forms.Application.DoEvents();
                if (!(Guardar.ShowDialog() == DialogResult.OK) & Guardar.FileName != "")
                    return;
                LblInfo.Text = "Creando Archivo...";
                System.Windows.Forms.Application.DoEvents();
                string dlg_FileName = "";
                dlg_FileName = Guardar.FileName;

                // The template is copied over the chosen file (overwrite allowed), so the template
                // itself is never modified.
                File.Copy(Plantilla, dlg_FileName, true);
                // Scratch value reused for each combined amount before it is written to a cell.
                object misvalor;
                Excel.Workbook mLibro;
                Excel.Worksheet Hoja = default;
                misvalor = 0;

                // Starts a new Excel automation server by ProgID and casts it to the interop
                // interface. If Excel cannot be created, the exception reaches the catch with Ap
                // still null.
                Ap = (Excel.Application)Interaction.CreateObject("Excel.Application", "");
                // Alerts are turned off so no Excel dialog can block the hidden, unattended
                // instance.
                Ap.DisplayAlerts = false;
                // The second argument is UpdateLinks = 0, so external links are not refreshed.
                // ReadOnly = false lets the copied file be saved in place.
                Ap.Workbooks.Open(dlg_FileName, 0, false);
                Ap.Visible = false;
                // Excel sheet indexes are 1-based. Sheet 1 receives the period, sales and purchase
                // figures, and sheet 2 receives withholdings, the PPM total and payroll.
                dynamic objHojaExcel = Ap.Worksheets[1];
                dynamic objHojaExcel2 = Ap.Worksheets[2];
                // Supplies the company identifier, rutemp, and its check digit, digemp, written
                // together to Y4.
                var unRe = new Registro(MdlVariables.StrCon);
                unRe.Leer();
                // Each write takes a cell's Row and Column from Range and writes through Cells,
                // which addresses that same cell. Until the RETENCIONES block, Hoja is always the
                // first sheet.
                Hoja = objHojaExcel;
                var celdaR4 = objHojaExcel.Range["R4"];
                // MonthName follows the current culture, so the month text written depends on the
                // machine's regional settings.
                Hoja.Cells[celdaR4.Row, celdaR4.Column].Value = DateAndTime.MonthName(CmbMes.SelectedIndex + 1, false).ToUpper();
                Hoja = objHojaExcel;
                var celdaU4 = objHojaExcel.Range["U4"];
                // The year is written as a number, not as text.
                Hoja.Cells[celdaU4.Row, celdaU4.Column].Value = TxtAño.Value;
                Hoja = objHojaExcel;
                var celdaY4 = objHojaExcel.Range["Y4"];
                // FormatNumber with 0 decimals adds culture group separators, so 12345678 becomes
                // "12,345,678" under a comma-grouping culture and "12.345.678" under a
                // dot-grouping one, followed by "-" and the check digit.
                Hoja.Cells[celdaY4.Row, celdaY4.Column].Value = Strings.FormatNumber(unRe.rutemp, 0).ToString() + "-" + unRe.digemp;

                Hoja = objHojaExcel;
                var celdaT67 = objHojaExcel.Range["T67"];
                // PPM goes to T67 as entered, without any computation.
                Hoja.Cells[celdaT67.Row, celdaT67.Column].Value = TxtPPM.Value;

                //EXPORTACIONES
                Hoja = objHojaExcel;
                var celdaT7 = objHojaExcel.Range["T7"];
                // On rows 7 to 18 and 32 to 39 of the first sheet, column T receives counts and
                // column AA receives amounts.
                Hoja.Cells[celdaT7.Row, celdaT7.Column].Value = NullToLong(VCant_Exportaciones);
                Hoja = objHojaExcel;
                var celdaAA7 = objHojaExcel.Range["AA7"];
                Hoja.Cells[celdaAA7.Row, celdaAA7.Column].Value = NullToLong(VNeto_Exportaciones);

                //FACTURAS EXENTAS E ILAS
                Hoja = objHojaExcel;
                var celdaT8 = objHojaExcel.Range["T8"];
                // Count of exempt sales invoices (types 32 and 34). The AA8 amount beside it also
                // folds in the notes.
                Hoja.Cells[celdaT8.Row, celdaT8.Column].Value = NullToLong(VCant_FacturasExentas);
                Hoja = objHojaExcel;
                var celdaAA8 = objHojaExcel.Range["AA8"];
                // Credit notes subtract and debit notes add. For example, exempt invoices 100 +
                // debit notes 20 - credit notes 5 = 115.
                Hoja.Cells[celdaAA8.Row, celdaAA8.Column].Value = NullToLong(VNeto_FacturasExentas) + NullToLong(VNeto_Debito) - NullToLong(VNeto_Credito);

                //FACTURA AFECTOS
                Hoja = objHojaExcel;
                var celdaT14 = objHojaExcel.Range["T14"];
                // Taxable invoices go to row 14 and receipts to row 16. Row 15 is not written.
                Hoja.Cells[celdaT14.Row, celdaT14.Column].Value = NullToLong(VCant_Facturas);
                Hoja = objHojaExcel;
                var celdaT16 = objHojaExcel.Range["T16"];
                Hoja.Cells[celdaT16.Row, celdaT16.Column].Value = NullToLong(VCant_Boletas);
                Hoja = objHojaExcel;
                var celdaT17 = objHojaExcel.Range["T17"];
                Hoja.Cells[celdaT17.Row, celdaT17.Column].Value = NullToLong(VCant_NotasDebito);
                Hoja = objHojaExcel;
                var celdaT18 = objHojaExcel.Range["T18"];
                Hoja.Cells[celdaT18.Row, celdaT18.Column].Value = NullToLong(VCant_NotasCredito);

                //IVA
                Hoja = objHojaExcel;
                var celdaAA14 = objHojaExcel.Range["AA14"];
                // VAT amounts for the same categories whose counts were written in column T.
                Hoja.Cells[celdaAA14.Row, celdaAA14.Column].Value = NullToLong(VIva_Facturas);
                Hoja = objHojaExcel;
                var celdaAA16 = objHojaExcel.Range["AA16"];
                Hoja.Cells[celdaAA16.Row, celdaAA16.Column].Value = NullToLong(VIva_Boletas);
                Hoja = objHojaExcel;
                var celdaAA17 = objHojaExcel.Range["AA17"];
                Hoja.Cells[celdaAA17.Row, celdaAA17.Column].Value = NullToLong(VIva_NotasDebito);
                Hoja = objHojaExcel;
                var celdaAA18 = objHojaExcel.Range["AA18"];
                Hoja.Cells[celdaAA18.Row, celdaAA18.Column].Value = NullToLong(VIva_NotasCredito);

                //CREDITOS CON DERECHO
                //FAC ELECTRONICAS AFECTAS
                misvalor = NullToLong(CIva_FactElectConDerecho) + NullToLong(CIva_NotasDebitoConDerecho) - NullToLong(CIva_NotasCreditoConDerecho);
                misvalor = Operators.AddObject(misvalor, NullToLong(CIva_FactElectConDerecho) + NullToLong(CIva_NotasDebitoConDerecho) - NullToLong(CIva_NotasCreditoConDerecho));
                Hoja = objHojaExcel;
                var celdaT30 = objHojaExcel.Range["T30"];
                Hoja.Cells[celdaT30.Row, celdaT30.Column].Value = misvalor;
                //FAC ELECTRONICAS EXENTAS
                misvalor = NullToLong(CNeto_FacturasSinDerecho) + NullToLong(CNeto_NotasDebitoSinDerecho) - NullToLong(CNeto_NotasCreditoSinDerecho);
                Hoja = objHojaExcel;
                var celdaAA30 = objHojaExcel.Range["AA30"];
                Hoja.Cells[celdaAA30.Row, celdaAA30.Column].Value = misvalor;
                Hoja = objHojaExcel;
                var celdaT32 = objHojaExcel.Range["T32"];
                // Without-credit taxable invoices: the count goes to T32 and the monto_afecto sum
                // to AA32.
                Hoja.Cells[celdaT32.Row, celdaT32.Column].Value = NullToLong(CCant_FacturasAfectaSinderecho);
                Hoja = objHojaExcel;
                var celdaAA32 = objHojaExcel.Range["AA32"];
                Hoja.Cells[celdaAA32.Row, celdaAA32.Column].Value = NullToLong(CNeto_FacturasAfectasSinDerecho);
                Hoja = objHojaExcel;
                var celdaT36 = objHojaExcel.Range["T36"];
                // Purchases with credit right take rows 36 to 39: invoice count in T36, a fixed 0
                // in T37, credit notes in T38 and debit notes in T39.
                Hoja.Cells[celdaT36.Row, celdaT36.Column].Value = NullToLong(CCant_FacturasAfectaConderecho);
                Hoja = objHojaExcel;
                var celdaT37 = objHojaExcel.Range["T37"];
                // Row 37 always receives a fixed 0 count.
                Hoja.Cells[celdaT37.Row, celdaT37.Column].Value = 0;
                Hoja = objHojaExcel;
                var celdaT38 = objHojaExcel.Range["T38"];
                Hoja.Cells[celdaT38.Row, celdaT38.Column].Value = NullToLong(CCant_NotasCreditoConderecho);
                Hoja = objHojaExcel;
                var celdaT39 = objHojaExcel.Range["T39"];
                Hoja.Cells[celdaT39.Row, celdaT39.Column].Value = NullToLong(CCant_NotasDebitoConderecho);
                //CREDITOS /IVA   
                Hoja = objHojaExcel;
                var celdaAA36 = objHojaExcel.Range["AA36"];
                // VAT with credit right for the counts in T36 to T39, row for row.
                Hoja.Cells[celdaAA36.Row, celdaAA36.Column].Value = NullToLong(CIva_FacturasConDerecho);
                Hoja = objHojaExcel;
                var celdaAA37 = objHojaExcel.Range["AA37"];
                // Row 37 always receives a fixed 0 amount.
                Hoja.Cells[celdaAA37.Row, celdaAA37.Column].Value = 0;
                Hoja = objHojaExcel;
                var celdaAA38 = objHojaExcel.Range["AA38"];
                Hoja.Cells[celdaAA38.Row, celdaAA38.Column].Value = NullToLong(CIva_NotasCreditoConDerecho);
                Hoja = objHojaExcel;
                var celdaAA39 = objHojaExcel.Range["AA39"];
                Hoja.Cells[celdaAA39.Row, celdaAA39.Column].Value = NullToLong(CIva_NotasDebitoConDerecho);
                Hoja = objHojaExcel;
                var celdaO67 = objHojaExcel.Range["O67"];
                // O67 receives all purchases, both taxable and exempt, regardless of document type
                // or credit right.
                Hoja.Cells[celdaO67.Row, celdaO67.Column].Value = NullToLong(TotalAfectos) + NullToLong(TotalExentos);
                // An empty AA82 reads back as null, which the VB comparison treats as 0, so IPC
                // stays 0. Conversions.ToLong rounds the product half to even, so 2,000.5 becomes
                // 2,000.
                long IPC = 0L;
                Hoja = objHojaExcel;
                var celdaAA82 = objHojaExcel.Range["AA82"];
                // AA82 is read from the template itself. IPC is computed only when that cell is
                // greater than 0, and otherwise 0 is written to AA83. For example, AA82 =
                // 1,000,000 with TxtIPC = 0.2 gives 1,000,000 / 100 * 0.2 = 2,000.
                if (Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectGreater(Hoja.Cells[celdaAA82.Row, celdaAA82.Column].Value, 0, false))
                    IPC = Conversions.ToLong(Hoja.Cells[celdaAA82.Row, celdaAA82.Column].Value / 100 * TxtIPC.Value);
                Hoja = objHojaExcel;
                var celdaAA83 = objHojaExcel.Range["AA83"];
                // AA83 always receives IPC, either the computed value or 0.
                Hoja.Cells[celdaAA83.Row, celdaAA83.Column].Value = IPC;

                //RETENCIONES
                Hoja = objHojaExcel2;
                // From here on, writes go to column N of the second sheet.
                var celdaN54 = objHojaExcel2.Range["N54"];
                Hoja.Cells[celdaN54.Row, celdaN54.Column].Value = NullToLong(VRetencionFacturaCompra);

                //PPM
                misvalor = tablaRetenciones.Compute("Sum(monto)", "1=1");
                // Sum of monto over every row of the third result set. An empty set gives DBNull
                // and so writes 0.
                Hoja = objHojaExcel2;
                var celdaN46 = objHojaExcel2.Range["N46"];
                Hoja.Cells[celdaN46.Row, celdaN46.Column].Value = NullToLong(misvalor);
                //RRHH 
                misvalor = tablaDetalles.Compute("Sum(monto)", "1=1");
                // Same pattern for the fourth result set, written to N58.
                Hoja = objHojaExcel2;
                var celdaN58 = objHojaExcel2.Range["N58"];
                Hoja.Cells[celdaN58.Row, celdaN58.Column].Value = NullToLong(misvalor);
                // The fresh instance opened only the copied file, so ActiveWorkbook is that copy.
                // Saving writes it back to the chosen path.
                Ap.Application.ActiveWorkbook.Save();
                // Kept only so its COM wrapper can be released after the collection below.
                mLibro = Ap.Application.ActiveWorkbook;
                // The workbook is saved before this, so the copy the user opens already holds
                // every written value. The path is quoted so folders with spaces reach Excel as a
                // single argument.
                ProcessStartInfo Info = new ProcessStartInfo("EXCEL", "\"" + dlg_FileName + "\"");
                System.Diagnostics.Process.Start(Info);
                Ap.Quit();
                // Quit alone can leave the hidden instance running while COM references are still
                // held, so the process is also killed through Ap's window handle. The copy opened
                // for the user was started separately by Process.Start and is found a different
                // way.
                KillExcel(Ap.Hwnd);
                // Collecting and waiting for finalizers releases the COM wrappers of intermediate
                // objects such as each Range and Cells result that were never stored in a
                // variable.
                GC.Collect();
                GC.WaitForPendingFinalizers();
                // Releasing the COM wrappers after the collection lets the runtime drop its
                // remaining references to the workbook, the sheet and the application.
                if (Marshal.IsComObject(mLibro)) Marshal.FinalReleaseComObject(mLibro);
                if (Marshal.IsComObject((object)objHojaExcel)) Marshal.FinalReleaseComObject((object)objHojaExcel);
                if (Marshal.IsComObject(Ap)) Marshal.FinalReleaseComObject(Ap);
            }
            catch (Exception ex)
            {
                // On any failure the hidden Excel instance is killed if it was created, so no
                // invisible process is left behind.
                if (Information.IsNothing(Ap) == false)
                {
                    KillExcel(Ap.Hwnd);
                }

                // The error is logged and shown to the user, and the method then ends normally.
                MdlVariables.Log(MdlVariables.dirdellog, String.Format("ERROR – ‘{0}’", "Al Generar Formulario 29 ") + ex.Message, ex.StackTrace, true, MessageBoxIcon.Asterisk, "Cuadro de Mensaje", false);
            }
            finally
            {
                // This runs even on the early return after the save dialog, so the status label is
                // always cleared.
                LblInfo.Text = "";
                // Lets the cleared label repaint before control returns to the message loop.
                System.Windows.Forms.Application.DoEvents();
            }
        }
        /// <summary>
        /// Writes the id of the process owning the window into lpdwProcessId. The returned thread
        /// id is not used.
        /// </summary>
        [DllImport("user32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        static extern int GetWindowThreadProcessId(IntPtr hwnd, ref int lpdwProcessId);
        /// <summary>
        /// Best-effort cleanup of the hidden Excel instance. It finds the process that owns the
        /// given window handle and kills it only if that process is named EXCEL and is still
        /// running. Every error is swallowed so cleanup can never hide the original outcome.
        /// </summary>
        private static void KillExcel(int hwnd)
        {
            try
            {
                // Stays 0 unless the window lookup succeeds.
                int id = 0;
                // Excel reports its window handle as an int, so it is widened to IntPtr for the
                // native call.
                var hwndIntPtr = new IntPtr(hwnd);

                // If the window no longer exists, id stays 0 and GetProcessById throws, which the
                // empty catch absorbs.
                GetWindowThreadProcessId(hwndIntPtr, ref id);
                System.Diagnostics.Process xProceso = null;
                // GetProcessById throws when no process has this id, rather than returning null.
                // That case ends in the empty catch.
                xProceso = System.Diagnostics.Process.GetProcessById(id);
                if (xProceso != null)
                {
                    // A process with this id that is not named EXCEL, or one that has already
                    // exited, is left alone. ToUpper makes the name match case-insensitive.
                    if (xProceso.ProcessName.ToUpper() == "EXCEL" && xProceso.HasExited == false)
                    {
                        // Kill ends the process at once. In the success path the workbook was
                        // already saved, so the written values are kept.
                        xProceso.Kill();
                    }
                }
            }
            catch (Exception)
            {
            }
        }
        /// <summary>
        /// Converts one Compute result to long for arithmetic and cell writes. Int32 counts and
        /// numeric sums both convert. DBNull, which Sum returns when no row matches, becomes 0, and
        /// a plain null reference also gives 0 through Conversions.ToLong.
        /// </summary>
        private long NullToLong(object valor)
        {
            if (Information.IsDBNull(valor))
                return 0L;
            else
            {
                // Fractional sums round half to even, so 2.5 becomes 2 and 3.5 becomes 4. A value
                // that cannot convert throws, and the catch in GeneraArchivo handles it.
                return Conversions.ToLong(valor);
            }
        }
    }
}
