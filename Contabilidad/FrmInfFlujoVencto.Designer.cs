namespace Contabilidad
{
    using System.Diagnostics;
    using System.Windows.Forms;
    using DevComponents.DotNetBar;
    using DevComponents.DotNetBar.Controls;
    using DevComponents.Editors;
    using DevComponents.Editors.DateTimeAdv;

    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmInfFlujoVencto : DevComponents.DotNetBar.OfficeForm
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
            LabelX3 = new LabelX();
            TxtCtaIni = new TextBoxX();
            LabelX4 = new LabelX();
            TxtCtaFin = new TextBoxX();
            LabelX5 = new LabelX();
            TxtRutIni = new TextBoxX();
            LabelX6 = new LabelX();
            TxtRutFin = new TextBoxX();
            LabelX9 = new LabelX();
            CmbCondicion = new ComboBoxEx();
            LabelX10 = new LabelX();
            TxtT1 = new IntegerInput();
            TxtT2 = new IntegerInput();
            TxtT3 = new IntegerInput();
            TxtT4 = new IntegerInput();
            TxtT5 = new IntegerInput();
            BtnInforme = new ButtonX();
            SuspendLayout();
            // 
            // LabelX1
            // 
            LabelX1.Location = new System.Drawing.Point(12, 12);
            LabelX1.Name = "LabelX1";
            LabelX1.Size = new System.Drawing.Size(90, 20);
            LabelX1.TabIndex = 0;
            LabelX1.Text = "Fecha Control";
            // 
            // DtpFecIni
            // 
            DtpFecIni.Location = new System.Drawing.Point(110, 12);
            DtpFecIni.Name = "DtpFecIni";
            DtpFecIni.Size = new System.Drawing.Size(100, 20);
            DtpFecIni.TabIndex = 1;
            // 
            // LabelX3
            // 
            LabelX3.Location = new System.Drawing.Point(12, 40);
            LabelX3.Name = "LabelX3";
            LabelX3.Size = new System.Drawing.Size(90, 20);
            LabelX3.TabIndex = 2;
            LabelX3.Text = "Cuenta Desde";
            // 
            // TxtCtaIni
            // 
            TxtCtaIni.Location = new System.Drawing.Point(110, 40);
            TxtCtaIni.Name = "TxtCtaIni";
            TxtCtaIni.Size = new System.Drawing.Size(100, 20);
            TxtCtaIni.TabIndex = 3;
            TxtCtaIni.Text = "0";
            // 
            // LabelX4
            // 
            LabelX4.Location = new System.Drawing.Point(220, 40);
            LabelX4.Name = "LabelX4";
            LabelX4.Size = new System.Drawing.Size(80, 20);
            LabelX4.TabIndex = 4;
            LabelX4.Text = "Hasta";
            // 
            // TxtCtaFin
            // 
            TxtCtaFin.Location = new System.Drawing.Point(305, 40);
            TxtCtaFin.Name = "TxtCtaFin";
            TxtCtaFin.Size = new System.Drawing.Size(100, 20);
            TxtCtaFin.TabIndex = 5;
            TxtCtaFin.Text = "99999999";
            // 
            // LabelX5
            // 
            LabelX5.Location = new System.Drawing.Point(12, 68);
            LabelX5.Name = "LabelX5";
            LabelX5.Size = new System.Drawing.Size(90, 20);
            LabelX5.TabIndex = 6;
            LabelX5.Text = "Rut Desde";
            // 
            // TxtRutIni
            // 
            TxtRutIni.Location = new System.Drawing.Point(110, 68);
            TxtRutIni.Name = "TxtRutIni";
            TxtRutIni.Size = new System.Drawing.Size(100, 20);
            TxtRutIni.TabIndex = 7;
            TxtRutIni.Text = "0";
            // 
            // LabelX6
            // 
            LabelX6.Location = new System.Drawing.Point(220, 68);
            LabelX6.Name = "LabelX6";
            LabelX6.Size = new System.Drawing.Size(80, 20);
            LabelX6.TabIndex = 8;
            LabelX6.Text = "Hasta";
            // 
            // TxtRutFin
            // 
            TxtRutFin.Location = new System.Drawing.Point(305, 68);
            TxtRutFin.Name = "TxtRutFin";
            TxtRutFin.Size = new System.Drawing.Size(100, 20);
            TxtRutFin.TabIndex = 9;
            TxtRutFin.Text = "999999999";
            // 
            // LabelX9
            // 
            LabelX9.Location = new System.Drawing.Point(12, 96);
            LabelX9.Name = "LabelX9";
            LabelX9.Size = new System.Drawing.Size(90, 20);
            LabelX9.TabIndex = 10;
            LabelX9.Text = "Ordenado";
            // 
            // CmbCondicion
            // 
            CmbCondicion.Location = new System.Drawing.Point(110, 96);
            CmbCondicion.Name = "CmbCondicion";
            CmbCondicion.Size = new System.Drawing.Size(295, 21);
            CmbCondicion.TabIndex = 11;
            // 
            // LabelX10
            // 
            LabelX10.Location = new System.Drawing.Point(12, 124);
            LabelX10.Name = "LabelX10";
            LabelX10.Size = new System.Drawing.Size(90, 20);
            LabelX10.TabIndex = 12;
            LabelX10.Text = "Tramos (días)";
            // 
            // TxtT1
            // 
            TxtT1.Location = new System.Drawing.Point(110, 124);
            TxtT1.Name = "TxtT1";
            TxtT1.Size = new System.Drawing.Size(55, 20);
            TxtT1.TabIndex = 13;
            // 
            // TxtT2
            // 
            TxtT2.Location = new System.Drawing.Point(170, 124);
            TxtT2.Name = "TxtT2";
            TxtT2.Size = new System.Drawing.Size(55, 20);
            TxtT2.TabIndex = 14;
            // 
            // TxtT3
            // 
            TxtT3.Location = new System.Drawing.Point(230, 124);
            TxtT3.Name = "TxtT3";
            TxtT3.Size = new System.Drawing.Size(55, 20);
            TxtT3.TabIndex = 15;
            // 
            // TxtT4
            // 
            TxtT4.Location = new System.Drawing.Point(290, 124);
            TxtT4.Name = "TxtT4";
            TxtT4.Size = new System.Drawing.Size(55, 20);
            TxtT4.TabIndex = 16;
            // 
            // TxtT5
            // 
            TxtT5.Location = new System.Drawing.Point(350, 124);
            TxtT5.Name = "TxtT5";
            TxtT5.Size = new System.Drawing.Size(55, 20);
            TxtT5.TabIndex = 17;
            // 
            // BtnInforme
            // 
            BtnInforme.Location = new System.Drawing.Point(330, 156);
            BtnInforme.Name = "BtnInforme";
            BtnInforme.Size = new System.Drawing.Size(75, 23);
            BtnInforme.TabIndex = 18;
            BtnInforme.Text = "Informe";
            CmbCondicion.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbCondicion.Items.AddRange(new object[] { "POR RUT", "POR CUENTA" });
            TxtT1.Value = 30;
            TxtT2.Value = 30;
            TxtT3.Value = 30;
            TxtT4.Value = 30;
            TxtT5.Value = 30;
            BtnInforme.Click += BtnInforme_Click;
            // 
            // FrmInfFlujoVencto
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(420, 190);
            Controls.Add(LabelX1);
            Controls.Add(DtpFecIni);
            Controls.Add(LabelX3);
            Controls.Add(TxtCtaIni);
            Controls.Add(LabelX4);
            Controls.Add(TxtCtaFin);
            Controls.Add(LabelX5);
            Controls.Add(TxtRutIni);
            Controls.Add(LabelX6);
            Controls.Add(TxtRutFin);
            Controls.Add(LabelX9);
            Controls.Add(CmbCondicion);
            Controls.Add(LabelX10);
            Controls.Add(TxtT1);
            Controls.Add(TxtT2);
            Controls.Add(TxtT3);
            Controls.Add(TxtT4);
            Controls.Add(TxtT5);
            Controls.Add(BtnInforme);
            Name = "FrmInfFlujoVencto";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Flujo de Vencimientos de Documentos";
            ResumeLayout(false);
            PerformLayout();
        }

        public LabelX LabelX1;
        public DateTimeInput DtpFecIni;
        public LabelX LabelX3;
        public TextBoxX TxtCtaIni;
        public LabelX LabelX4;
        public TextBoxX TxtCtaFin;
        public LabelX LabelX5;
        public TextBoxX TxtRutIni;
        public LabelX LabelX6;
        public TextBoxX TxtRutFin;
        public LabelX LabelX9;
        public ComboBoxEx CmbCondicion;
        public LabelX LabelX10;
        public IntegerInput TxtT1;
        public IntegerInput TxtT2;
        public IntegerInput TxtT3;
        public IntegerInput TxtT4;
        public IntegerInput TxtT5;
        public ButtonX BtnInforme;
    }
}
