namespace Contabilidad
{
    using System.Diagnostics;
    using System.Windows.Forms;
    using DevComponents.DotNetBar;
    using DevComponents.DotNetBar.Controls;
    using DevComponents.Editors;
    using DevComponents.Editors.DateTimeAdv;

    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmInformeCtaCtes : DevComponents.DotNetBar.OfficeForm
    {
        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is object)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            LabelX1 = new LabelX();
            DtpFecIni = new DateTimeInput();
            LabelX2 = new LabelX();
            DtpFecFin = new DateTimeInput();
            LabelX3 = new LabelX();
            TxtCtaIni = new TextBoxX();
            LabelX4 = new LabelX();
            TxtCtaFin = new TextBoxX();
            LabelX5 = new LabelX();
            TxtRutIni = new TextBoxX();
            LabelX6 = new LabelX();
            TxtRutFin = new TextBoxX();
            LabelX7 = new LabelX();
            CmbUniNeg = new ComboBoxEx();
            LabelX8 = new LabelX();
            CmbClasificacion = new ComboBoxEx();
            LabelX9 = new LabelX();
            CmbCondicion = new ComboBoxEx();
            ChkSoloSaldo = new CheckBoxX();
            ChkResumen = new CheckBoxX();
            BtnInforme = new ButtonX();
            SuspendLayout();
            // 
            // LabelX1
            // 
            LabelX1.Location = new System.Drawing.Point(12, 12);
            LabelX1.Name = "LabelX1";
            LabelX1.Size = new System.Drawing.Size(90, 20);
            LabelX1.TabIndex = 0;
            LabelX1.Text = "Fecha Inicial";
            // 
            // DtpFecIni
            // 
            DtpFecIni.Location = new System.Drawing.Point(110, 12);
            DtpFecIni.Name = "DtpFecIni";
            DtpFecIni.Size = new System.Drawing.Size(100, 20);
            DtpFecIni.TabIndex = 1;
            // 
            // LabelX2
            // 
            LabelX2.Location = new System.Drawing.Point(220, 12);
            LabelX2.Name = "LabelX2";
            LabelX2.Size = new System.Drawing.Size(80, 20);
            LabelX2.TabIndex = 2;
            LabelX2.Text = "Fecha Final";
            // 
            // DtpFecFin
            // 
            DtpFecFin.Location = new System.Drawing.Point(305, 12);
            DtpFecFin.Name = "DtpFecFin";
            DtpFecFin.Size = new System.Drawing.Size(100, 20);
            DtpFecFin.TabIndex = 3;
            // 
            // LabelX3
            // 
            LabelX3.Location = new System.Drawing.Point(12, 40);
            LabelX3.Name = "LabelX3";
            LabelX3.Size = new System.Drawing.Size(90, 20);
            LabelX3.TabIndex = 4;
            LabelX3.Text = "Cuenta Desde";
            // 
            // TxtCtaIni
            // 
            TxtCtaIni.Location = new System.Drawing.Point(110, 40);
            TxtCtaIni.Name = "TxtCtaIni";
            TxtCtaIni.Size = new System.Drawing.Size(100, 20);
            TxtCtaIni.TabIndex = 5;
            TxtCtaIni.Text = "0";
            // 
            // LabelX4
            // 
            LabelX4.Location = new System.Drawing.Point(220, 40);
            LabelX4.Name = "LabelX4";
            LabelX4.Size = new System.Drawing.Size(80, 20);
            LabelX4.TabIndex = 6;
            LabelX4.Text = "Hasta";
            // 
            // TxtCtaFin
            // 
            TxtCtaFin.Location = new System.Drawing.Point(305, 40);
            TxtCtaFin.Name = "TxtCtaFin";
            TxtCtaFin.Size = new System.Drawing.Size(100, 20);
            TxtCtaFin.TabIndex = 7;
            TxtCtaFin.Text = "99999999";
            // 
            // LabelX5
            // 
            LabelX5.Location = new System.Drawing.Point(12, 68);
            LabelX5.Name = "LabelX5";
            LabelX5.Size = new System.Drawing.Size(90, 20);
            LabelX5.TabIndex = 8;
            LabelX5.Text = "Rut Desde";
            // 
            // TxtRutIni
            // 
            TxtRutIni.Location = new System.Drawing.Point(110, 68);
            TxtRutIni.Name = "TxtRutIni";
            TxtRutIni.Size = new System.Drawing.Size(100, 20);
            TxtRutIni.TabIndex = 9;
            TxtRutIni.Text = "0";
            // 
            // LabelX6
            // 
            LabelX6.Location = new System.Drawing.Point(220, 68);
            LabelX6.Name = "LabelX6";
            LabelX6.Size = new System.Drawing.Size(80, 20);
            LabelX6.TabIndex = 10;
            LabelX6.Text = "Hasta";
            // 
            // TxtRutFin
            // 
            TxtRutFin.Location = new System.Drawing.Point(305, 68);
            TxtRutFin.Name = "TxtRutFin";
            TxtRutFin.Size = new System.Drawing.Size(100, 20);
            TxtRutFin.TabIndex = 11;
            TxtRutFin.Text = "999999999";
            // 
            // LabelX7
            // 
            LabelX7.Location = new System.Drawing.Point(12, 96);
            LabelX7.Name = "LabelX7";
            LabelX7.Size = new System.Drawing.Size(90, 20);
            LabelX7.TabIndex = 12;
            LabelX7.Text = "Unidad Negocio";
            // 
            // CmbUniNeg
            // 
            CmbUniNeg.Location = new System.Drawing.Point(110, 96);
            CmbUniNeg.Name = "CmbUniNeg";
            CmbUniNeg.Size = new System.Drawing.Size(295, 21);
            CmbUniNeg.TabIndex = 13;
            // 
            // LabelX8
            // 
            LabelX8.Location = new System.Drawing.Point(12, 124);
            LabelX8.Name = "LabelX8";
            LabelX8.Size = new System.Drawing.Size(90, 20);
            LabelX8.TabIndex = 14;
            LabelX8.Text = "Clasificación";
            // 
            // CmbClasificacion
            // 
            CmbClasificacion.Location = new System.Drawing.Point(110, 124);
            CmbClasificacion.Name = "CmbClasificacion";
            CmbClasificacion.Size = new System.Drawing.Size(150, 21);
            CmbClasificacion.TabIndex = 15;
            // 
            // LabelX9
            // 
            LabelX9.Location = new System.Drawing.Point(12, 152);
            LabelX9.Name = "LabelX9";
            LabelX9.Size = new System.Drawing.Size(90, 20);
            LabelX9.TabIndex = 16;
            LabelX9.Text = "Ordenado";
            // 
            // CmbCondicion
            // 
            CmbCondicion.Location = new System.Drawing.Point(110, 152);
            CmbCondicion.Name = "CmbCondicion";
            CmbCondicion.Size = new System.Drawing.Size(295, 21);
            CmbCondicion.TabIndex = 17;
            // 
            // ChkSoloSaldo
            // 
            ChkSoloSaldo.Location = new System.Drawing.Point(110, 180);
            ChkSoloSaldo.Name = "ChkSoloSaldo";
            ChkSoloSaldo.Size = new System.Drawing.Size(150, 20);
            ChkSoloSaldo.TabIndex = 18;
            ChkSoloSaldo.Text = "Solo con Saldo";
            // 
            // ChkResumen
            // 
            ChkResumen.Location = new System.Drawing.Point(270, 180);
            ChkResumen.Name = "ChkResumen";
            ChkResumen.Size = new System.Drawing.Size(135, 20);
            ChkResumen.TabIndex = 19;
            ChkResumen.Text = "Resumen";
            // 
            // BtnInforme
            // 
            BtnInforme.Location = new System.Drawing.Point(330, 210);
            BtnInforme.Name = "BtnInforme";
            BtnInforme.Size = new System.Drawing.Size(75, 23);
            BtnInforme.TabIndex = 20;
            BtnInforme.Text = "Informe";
            CmbUniNeg.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbClasificacion.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbClasificacion.Items.AddRange(new object[] { "TODAS", "TRIBUTARIA", "IFRS" });
            CmbCondicion.DropDownStyle = ComboBoxStyle.DropDownList;
            BtnInforme.Click += BtnInforme_Click;
            CmbCondicion.Items.AddRange(new object[] { "POR CUENTA VERTICAL", "POR RUT VERTICAL", "POR CUENTA", "POR RUT", "POR UNIDAD DE NEGOCIO VERTICAL", "POR UNIDAD DE NEGOCIO" });
            // 
            // FrmInformeCtaCtes
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(420, 245);
            Controls.Add(LabelX1);
            Controls.Add(DtpFecIni);
            Controls.Add(LabelX2);
            Controls.Add(DtpFecFin);
            Controls.Add(LabelX3);
            Controls.Add(TxtCtaIni);
            Controls.Add(LabelX4);
            Controls.Add(TxtCtaFin);
            Controls.Add(LabelX5);
            Controls.Add(TxtRutIni);
            Controls.Add(LabelX6);
            Controls.Add(TxtRutFin);
            Controls.Add(LabelX7);
            Controls.Add(CmbUniNeg);
            Controls.Add(LabelX8);
            Controls.Add(CmbClasificacion);
            Controls.Add(LabelX9);
            Controls.Add(CmbCondicion);
            Controls.Add(ChkSoloSaldo);
            Controls.Add(ChkResumen);
            Controls.Add(BtnInforme);
            Name = "FrmInformeCtaCtes";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Análisis de Cuentas Corrientes";
            ResumeLayout(false);
            PerformLayout();
        }

        public LabelX LabelX1;
        public DateTimeInput DtpFecIni;
        public LabelX LabelX2;
        public DateTimeInput DtpFecFin;
        public LabelX LabelX3;
        public TextBoxX TxtCtaIni;
        public LabelX LabelX4;
        public TextBoxX TxtCtaFin;
        public LabelX LabelX5;
        public TextBoxX TxtRutIni;
        public LabelX LabelX6;
        public TextBoxX TxtRutFin;
        public LabelX LabelX7;
        public ComboBoxEx CmbUniNeg;
        public LabelX LabelX8;
        public ComboBoxEx CmbClasificacion;
        public LabelX LabelX9;
        public ComboBoxEx CmbCondicion;
        public CheckBoxX ChkSoloSaldo;
        public CheckBoxX ChkResumen;
        public ButtonX BtnInforme;
    }
}
