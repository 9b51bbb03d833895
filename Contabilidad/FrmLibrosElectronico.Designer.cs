namespace Contabilidad
{
    using System.Diagnostics;
    using System.Windows.Forms;
    using DevComponents.DotNetBar;
    using DevComponents.DotNetBar.Controls;
    using DevComponents.Editors;
    using DevComponents.Editors.DateTimeAdv;

    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmLibrosElectronico : DevComponents.DotNetBar.OfficeForm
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
            TxtPeriodo = new IntegerInput();
            LabelX2 = new LabelX();
            CmbMes = new ComboBox();
            LabelX3 = new LabelX();
            CmbLibro = new ComboBoxEx();
            LabelX4 = new LabelX();
            CmbFormato = new ComboBoxEx();
            LblInfo = new LabelX();
            BtnGenerar = new ButtonX();
            SuspendLayout();
            // 
            // LabelX1
            // 
            LabelX1.Location = new System.Drawing.Point(12, 12);
            LabelX1.Name = "LabelX1";
            LabelX1.Size = new System.Drawing.Size(60, 20);
            LabelX1.TabIndex = 0;
            LabelX1.Text = "Año";
            // 
            // TxtPeriodo
            // 
            TxtPeriodo.Location = new System.Drawing.Point(80, 12);
            TxtPeriodo.Name = "TxtPeriodo";
            TxtPeriodo.Size = new System.Drawing.Size(60, 20);
            TxtPeriodo.TabIndex = 1;
            // 
            // LabelX2
            // 
            LabelX2.Location = new System.Drawing.Point(150, 12);
            LabelX2.Name = "LabelX2";
            LabelX2.Size = new System.Drawing.Size(35, 20);
            LabelX2.TabIndex = 2;
            LabelX2.Text = "Mes";
            // 
            // CmbMes
            // 
            CmbMes.Location = new System.Drawing.Point(190, 12);
            CmbMes.Name = "CmbMes";
            CmbMes.Size = new System.Drawing.Size(120, 21);
            CmbMes.TabIndex = 3;
            // 
            // LabelX3
            // 
            LabelX3.Location = new System.Drawing.Point(12, 40);
            LabelX3.Name = "LabelX3";
            LabelX3.Size = new System.Drawing.Size(60, 20);
            LabelX3.TabIndex = 4;
            LabelX3.Text = "Libro";
            // 
            // CmbLibro
            // 
            CmbLibro.Location = new System.Drawing.Point(80, 40);
            CmbLibro.Name = "CmbLibro";
            CmbLibro.Size = new System.Drawing.Size(230, 21);
            CmbLibro.TabIndex = 5;
            // 
            // LabelX4
            // 
            LabelX4.Location = new System.Drawing.Point(12, 68);
            LabelX4.Name = "LabelX4";
            LabelX4.Size = new System.Drawing.Size(60, 20);
            LabelX4.TabIndex = 6;
            LabelX4.Text = "Formato";
            // 
            // CmbFormato
            // 
            CmbFormato.Location = new System.Drawing.Point(80, 68);
            CmbFormato.Name = "CmbFormato";
            CmbFormato.Size = new System.Drawing.Size(230, 21);
            CmbFormato.TabIndex = 7;
            // 
            // LblInfo
            // 
            LblInfo.Location = new System.Drawing.Point(12, 100);
            LblInfo.Name = "LblInfo";
            LblInfo.Size = new System.Drawing.Size(298, 20);
            LblInfo.TabIndex = 8;
            LblInfo.Text = "";
            // 
            // BtnGenerar
            // 
            BtnGenerar.Location = new System.Drawing.Point(235, 128);
            BtnGenerar.Name = "BtnGenerar";
            BtnGenerar.Size = new System.Drawing.Size(75, 23);
            BtnGenerar.TabIndex = 9;
            BtnGenerar.Text = "Generar";
            CmbMes.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbMes.Items.AddRange(new object[] { "ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE" });
            CmbLibro.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbLibro.Items.AddRange(new object[] { "LIBRO DE COMPRAS", "LIBRO DE VENTAS" });
            CmbFormato.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbFormato.Items.AddRange(new object[] { "ACEPTA", "SIGNATURE", "DBNET" });
            TxtPeriodo.MinValue = 1901;
            TxtPeriodo.MaxValue = 2100;
            TxtPeriodo.ShowUpDown = true;
            BtnGenerar.Click += BtnGenerar_Click;
            // 
            // FrmLibrosElectronico
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(325, 165);
            Controls.Add(LabelX1);
            Controls.Add(TxtPeriodo);
            Controls.Add(LabelX2);
            Controls.Add(CmbMes);
            Controls.Add(LabelX3);
            Controls.Add(CmbLibro);
            Controls.Add(LabelX4);
            Controls.Add(CmbFormato);
            Controls.Add(LblInfo);
            Controls.Add(BtnGenerar);
            Name = "FrmLibrosElectronico";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Libros Electrónicos";
            ResumeLayout(false);
            PerformLayout();
        }

        public LabelX LabelX1;
        public IntegerInput TxtPeriodo;
        public LabelX LabelX2;
        public ComboBox CmbMes;
        public LabelX LabelX3;
        public ComboBoxEx CmbLibro;
        public LabelX LabelX4;
        public ComboBoxEx CmbFormato;
        public LabelX LblInfo;
        public ButtonX BtnGenerar;
    }
}
