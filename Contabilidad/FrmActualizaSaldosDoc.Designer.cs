namespace Contabilidad
{
    using System.Diagnostics;
    using System.Windows.Forms;
    using DevComponents.DotNetBar;
    using DevComponents.DotNetBar.Controls;
    using DevComponents.Editors;
    using DevComponents.Editors.DateTimeAdv;

    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmActualizaSaldosDoc : DevComponents.DotNetBar.OfficeForm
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
            LblInfo = new LabelX();
            BtnActualizar = new ButtonX();
            SuspendLayout();
            // 
            // LabelX1
            // 
            LabelX1.Location = new System.Drawing.Point(12, 12);
            LabelX1.Name = "LabelX1";
            LabelX1.Size = new System.Drawing.Size(40, 20);
            LabelX1.TabIndex = 0;
            LabelX1.Text = "Año";
            // 
            // TxtPeriodo
            // 
            TxtPeriodo.Location = new System.Drawing.Point(60, 12);
            TxtPeriodo.Name = "TxtPeriodo";
            TxtPeriodo.Size = new System.Drawing.Size(60, 20);
            TxtPeriodo.TabIndex = 1;
            // 
            // LabelX2
            // 
            LabelX2.Location = new System.Drawing.Point(130, 12);
            LabelX2.Name = "LabelX2";
            LabelX2.Size = new System.Drawing.Size(35, 20);
            LabelX2.TabIndex = 2;
            LabelX2.Text = "Mes";
            // 
            // CmbMes
            // 
            CmbMes.Location = new System.Drawing.Point(170, 12);
            CmbMes.Name = "CmbMes";
            CmbMes.Size = new System.Drawing.Size(120, 21);
            CmbMes.TabIndex = 3;
            // 
            // LblInfo
            // 
            LblInfo.Location = new System.Drawing.Point(12, 42);
            LblInfo.Name = "LblInfo";
            LblInfo.Size = new System.Drawing.Size(278, 20);
            LblInfo.TabIndex = 4;
            LblInfo.Text = "";
            // 
            // BtnActualizar
            // 
            BtnActualizar.Location = new System.Drawing.Point(200, 70);
            BtnActualizar.Name = "BtnActualizar";
            BtnActualizar.Size = new System.Drawing.Size(90, 23);
            BtnActualizar.TabIndex = 5;
            BtnActualizar.Text = "Actualizar";
            CmbMes.DropDownStyle = ComboBoxStyle.DropDownList;
            CmbMes.Items.AddRange(new object[] { "TODOS", "ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE" });
            TxtPeriodo.MinValue = 1901;
            TxtPeriodo.MaxValue = 2100;
            TxtPeriodo.ShowUpDown = true;
            BtnActualizar.Click += BtnActualizar_Click;
            // 
            // FrmActualizaSaldosDoc
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(305, 105);
            Controls.Add(LabelX1);
            Controls.Add(TxtPeriodo);
            Controls.Add(LabelX2);
            Controls.Add(CmbMes);
            Controls.Add(LblInfo);
            Controls.Add(BtnActualizar);
            Name = "FrmActualizaSaldosDoc";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Actualiza Saldos de Documentos";
            ResumeLayout(false);
            PerformLayout();
        }

        public LabelX LabelX1;
        public IntegerInput TxtPeriodo;
        public LabelX LabelX2;
        public ComboBox CmbMes;
        public LabelX LblInfo;
        public ButtonX BtnActualizar;
    }
}
