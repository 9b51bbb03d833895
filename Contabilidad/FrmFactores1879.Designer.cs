using System;
using System.Windows.Forms;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmFactores1879 : DevComponents.DotNetBar.Office2007Form
    {
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        private System.ComponentModel.IContainer components;

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.SuspendLayout();
            this.LabelX1 = new DevComponents.DotNetBar.LabelX();
            this.LabelX1.Text = "Periodo";
            this.LabelX1.Location = new System.Drawing.Point(12, 12);
            this.LabelX1.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX1);
            this.TxtPeriodo = new DevComponents.Editors.IntegerInput();
            this.TxtPeriodo.Name = "TxtPeriodo";
            this.TxtPeriodo.Location = new System.Drawing.Point(102, 12);
            this.TxtPeriodo.Size = new System.Drawing.Size(70, 20);
            this.TxtPeriodo.ValueChanged += new EventHandler(this.TxtPeriodo_ValueChanged);
            this.Controls.Add(this.TxtPeriodo);
            this.LabelX2 = new DevComponents.DotNetBar.LabelX();
            this.LabelX2.Text = "Enero";
            this.LabelX2.Location = new System.Drawing.Point(12, 42);
            this.LabelX2.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX2);
            this.TxtMes01 = new DevComponents.Editors.DoubleInput();
            this.TxtMes01.Name = "TxtMes01";
            this.TxtMes01.Location = new System.Drawing.Point(102, 42);
            this.TxtMes01.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes01);
            this.LabelX3 = new DevComponents.DotNetBar.LabelX();
            this.LabelX3.Text = "Febrero";
            this.LabelX3.Location = new System.Drawing.Point(188, 42);
            this.LabelX3.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX3);
            this.TxtMes02 = new DevComponents.Editors.DoubleInput();
            this.TxtMes02.Name = "TxtMes02";
            this.TxtMes02.Location = new System.Drawing.Point(278, 42);
            this.TxtMes02.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes02);
            this.LabelX4 = new DevComponents.DotNetBar.LabelX();
            this.LabelX4.Text = "Marzo";
            this.LabelX4.Location = new System.Drawing.Point(12, 72);
            this.LabelX4.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX4);
            this.TxtMes03 = new DevComponents.Editors.DoubleInput();
            this.TxtMes03.Name = "TxtMes03";
            this.TxtMes03.Location = new System.Drawing.Point(102, 72);
            this.TxtMes03.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes03);
            this.LabelX5 = new DevComponents.DotNetBar.LabelX();
            this.LabelX5.Text = "Abril";
            this.LabelX5.Location = new System.Drawing.Point(188, 72);
            this.LabelX5.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX5);
            this.TxtMes04 = new DevComponents.Editors.DoubleInput();
            this.TxtMes04.Name = "TxtMes04";
            this.TxtMes04.Location = new System.Drawing.Point(278, 72);
            this.TxtMes04.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes04);
            this.LabelX6 = new DevComponents.DotNetBar.LabelX();
            this.LabelX6.Text = "Mayo";
            this.LabelX6.Location = new System.Drawing.Point(12, 102);
            this.LabelX6.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX6);
            this.TxtMes05 = new DevComponents.Editors.DoubleInput();
            this.TxtMes05.Name = "TxtMes05";
            this.TxtMes05.Location = new System.Drawing.Point(102, 102);
            this.TxtMes05.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes05);
            this.LabelX7 = new DevComponents.DotNetBar.LabelX();
            this.LabelX7.Text = "Junio";
            this.LabelX7.Location = new System.Drawing.Point(188, 102);
            this.LabelX7.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX7);
            this.TxtMes06 = new DevComponents.Editors.DoubleInput();
            this.TxtMes06.Name = "TxtMes06";
            this.TxtMes06.Location = new System.Drawing.Point(278, 102);
            this.TxtMes06.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes06);
            this.LabelX8 = new DevComponents.DotNetBar.LabelX();
            this.LabelX8.Text = "Julio";
            this.LabelX8.Location = new System.Drawing.Point(12, 132);
            this.LabelX8.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX8);
            this.TxtMes07 = new DevComponents.Editors.DoubleInput();
            this.TxtMes07.Name = "TxtMes07";
            this.TxtMes07.Location = new System.Drawing.Point(102, 132);
            this.TxtMes07.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes07);
            this.LabelX9 = new DevComponents.DotNetBar.LabelX();
            this.LabelX9.Text = "Agosto";
            this.LabelX9.Location = new System.Drawing.Point(188, 132);
            this.LabelX9.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX9);
            this.TxtMes08 = new DevComponents.Editors.DoubleInput();
            this.TxtMes08.Name = "TxtMes08";
            this.TxtMes08.Location = new System.Drawing.Point(278, 132);
            this.TxtMes08.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes08);
            this.LabelX10 = new DevComponents.DotNetBar.LabelX();
            this.LabelX10.Text = "Septiembre";
            this.LabelX10.Location = new System.Drawing.Point(12, 162);
            this.LabelX10.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX10);
            this.TxtMes09 = new DevComponents.Editors.DoubleInput();
            this.TxtMes09.Name = "TxtMes09";
            this.TxtMes09.Location = new System.Drawing.Point(102, 162);
            this.TxtMes09.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes09);
            this.LabelX11 = new DevComponents.DotNetBar.LabelX();
            this.LabelX11.Text = "Octubre";
            this.LabelX11.Location = new System.Drawing.Point(188, 162);
            this.LabelX11.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX11);
            this.TxtMes10 = new DevComponents.Editors.DoubleInput();
            this.TxtMes10.Name = "TxtMes10";
            this.TxtMes10.Location = new System.Drawing.Point(278, 162);
            this.TxtMes10.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes10);
            this.LabelX12 = new DevComponents.DotNetBar.LabelX();
            this.LabelX12.Text = "Noviembre";
            this.LabelX12.Location = new System.Drawing.Point(12, 192);
            this.LabelX12.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX12);
            this.TxtMes11 = new DevComponents.Editors.DoubleInput();
            this.TxtMes11.Name = "TxtMes11";
            this.TxtMes11.Location = new System.Drawing.Point(102, 192);
            this.TxtMes11.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes11);
            this.LabelX13 = new DevComponents.DotNetBar.LabelX();
            this.LabelX13.Text = "Diciembre";
            this.LabelX13.Location = new System.Drawing.Point(188, 192);
            this.LabelX13.Size = new System.Drawing.Size(84, 20);
            this.Controls.Add(this.LabelX13);
            this.TxtMes12 = new DevComponents.Editors.DoubleInput();
            this.TxtMes12.Name = "TxtMes12";
            this.TxtMes12.Location = new System.Drawing.Point(278, 192);
            this.TxtMes12.Size = new System.Drawing.Size(80, 20);
            this.Controls.Add(this.TxtMes12);
            this.BtnGrabar = new DevComponents.DotNetBar.ButtonX();
            this.BtnGrabar.Name = "BtnGrabar";
            this.BtnGrabar.Text = "Grabar";
            this.BtnGrabar.Location = new System.Drawing.Point(12, 222);
            this.BtnGrabar.Size = new System.Drawing.Size(90, 26);
            this.BtnGrabar.Click += new EventHandler(this.BtnGrabar_Click);
            this.Controls.Add(this.BtnGrabar);
            this.BtnSalir = new DevComponents.DotNetBar.ButtonX();
            this.BtnSalir.Name = "BtnSalir";
            this.BtnSalir.Text = "Salir";
            this.BtnSalir.Location = new System.Drawing.Point(108, 222);
            this.BtnSalir.Size = new System.Drawing.Size(90, 26);
            this.BtnSalir.Click += new EventHandler(this.BtnSalir_Click);
            this.Controls.Add(this.BtnSalir);
            this.ClientSize = new System.Drawing.Size(420, 260);
            this.Name = "FrmFactores1879";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Factores de Actualización 1879";
            this.ResumeLayout(false);
        }

        internal DevComponents.DotNetBar.LabelX LabelX1;
        internal DevComponents.Editors.IntegerInput TxtPeriodo;
        internal DevComponents.DotNetBar.LabelX LabelX2;
        internal DevComponents.Editors.DoubleInput TxtMes01;
        internal DevComponents.DotNetBar.LabelX LabelX3;
        internal DevComponents.Editors.DoubleInput TxtMes02;
        internal DevComponents.DotNetBar.LabelX LabelX4;
        internal DevComponents.Editors.DoubleInput TxtMes03;
        internal DevComponents.DotNetBar.LabelX LabelX5;
        internal DevComponents.Editors.DoubleInput TxtMes04;
        internal DevComponents.DotNetBar.LabelX LabelX6;
        internal DevComponents.Editors.DoubleInput TxtMes05;
        internal DevComponents.DotNetBar.LabelX LabelX7;
        internal DevComponents.Editors.DoubleInput TxtMes06;
        internal DevComponents.DotNetBar.LabelX LabelX8;
        internal DevComponents.Editors.DoubleInput TxtMes07;
        internal DevComponents.DotNetBar.LabelX LabelX9;
        internal DevComponents.Editors.DoubleInput TxtMes08;
        internal DevComponents.DotNetBar.LabelX LabelX10;
        internal DevComponents.Editors.DoubleInput TxtMes09;
        internal DevComponents.DotNetBar.LabelX LabelX11;
        internal DevComponents.Editors.DoubleInput TxtMes10;
        internal DevComponents.DotNetBar.LabelX LabelX12;
        internal DevComponents.Editors.DoubleInput TxtMes11;
        internal DevComponents.DotNetBar.LabelX LabelX13;
        internal DevComponents.Editors.DoubleInput TxtMes12;
        internal DevComponents.DotNetBar.ButtonX BtnGrabar;
        internal DevComponents.DotNetBar.ButtonX BtnSalir;
    }
}
