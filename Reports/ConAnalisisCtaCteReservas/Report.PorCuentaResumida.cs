using System;
using System.Data;
using System.Drawing;
using System.Drawing.Design;
#if NETFRAMEWORK
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Printing;
#endif
#if NETCORE
using System.Resources;
#endif
using Stimulsoft.Base;
using Stimulsoft.Base.Blockly;
using Stimulsoft.Base.Drawing;
using Stimulsoft.Blockly;
using Stimulsoft.Blockly.Editor;
#if NETFRAMEWORK
using System.Runtime.Remoting;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Lifetime;
using Stimulsoft.Base.Design;
using Stimulsoft.Base.Mobile;
#endif
using Stimulsoft.Base.Localization;
using Stimulsoft.Report;
using Stimulsoft.Report.Events;
using Stimulsoft.Report.Dialogs;
using Stimulsoft.Report.Export;
using Stimulsoft.Report.Import;
using Stimulsoft.Report.Helpers;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Design;
using Stimulsoft.Report.Rendering;
using Stimulsoft.Report.Components;
using Stimulsoft.Base.Json.Linq;
using Stimulsoft.Report.Painters;
using Stimulsoft.Report.Viewer;
using Stimulsoft.Report.Units;
using Stimulsoft.Compatibility;
using Stimulsoft.Report.BarCodes;
using Stimulsoft.Report.Components.TextFormats;
using Stimulsoft.Report.CrossTab;
using Stimulsoft.Report.Chart;
using Stimulsoft.Data.Engine;
using Stimulsoft.Base.Chart.Geoms;
using Stimulsoft.Base.Chart.Dashboards;
using Stimulsoft.Base.Chart.Geoms.Series;
using Stimulsoft.Base.Chart.Geoms.Axis;
using Stimulsoft.Base.Chart.CoreDTO.Common.Events;
using Stimulsoft.Base.Chart.Geoms.Series.Indicators;
using Stimulsoft.Base.Chart.Geoms.Controls;
using Stimulsoft.Base.Chart.Geoms.Coord;
using Stimulsoft.Base.Chart.Geoms.Legend;
using Stimulsoft.Base.Chart.Geoms.Markers;
using Stimulsoft.Report.Table.Events;
using Stimulsoft.Report.Table;
using Stimulsoft.Base.Table;

#pragma warning disable 1591

namespace Reports
{
    /// <summary>
    /// Summary description for Report.
    /// </summary>
    public partial class Report : Stimulsoft.Report.StiReport
    {
        public string Text216_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text216.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text216_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text217__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand9,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;        }

        public string Text217_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text217.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text217_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text218__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;        }

        public string Text218_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text218.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)ChangeType(Text218_Sum1.GetValue(), typeof(decimal), true)-(decimal)ChangeType(Text218_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text320__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text320.TextFormat.Format(CheckExcelValue(sender, "Total Unidad de Negocios"));
        }

        public void Text321__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand22,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;        }

        public string Text321_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text321.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text321_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text322__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand22,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;        }

        public string Text322_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text322.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text322_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text324__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs( Sum(GroupHeaderBand22, sp_conAnalisisCtaCte.debe)-Sum(GroupHeaderBand22, sp_conAnalisisCtaCte.haber) ) }";
            e.StoreToPrinted = true;        }

        public string Text324_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text324.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)ChangeType(Text324_Sum1.GetValue(), typeof(decimal), true)-(decimal)ChangeType(Text324_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text219__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text219.TextFormat.Format(CheckExcelValue(sender, "Total Informe"));
        }

        public void Text220__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;        }

        public string Text220_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text220.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text220_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text221__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;        }

        public string Text221_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text221.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text221_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text222__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber))}";
            e.StoreToPrinted = true;        }

        public string Text222_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text222.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)ChangeType(Text222_Sum1.GetValue(), typeof(decimal), true)-(decimal)ChangeType(Text222_Sum2.GetValue(), typeof(decimal), true))));
        }

        private void Por_Cuenta_Resumida_Conditions(object sender, EventArgs e)
        {
            if (this.Condicion != 2) 
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void Text2__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.titulo, true);
        }

        public void Text5__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text5.TextFormat.Format(CheckExcelValue(sender, "FECHA:"+""+Format("{0:dd.MM.yyyy}",this.FECINI)+"  al "+""+Format("{0:dd.MM.yyyy}",this.FECFIN)+"    "+""+identificadorEmp+": "+""+this.RUTINI+" Hasta "+""+this.RUTFIN));
        }

        public void Text6__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text6.TextFormat.Format(CheckExcelValue(sender, "CUENTAS: "+""+this.CTAINI+" hasta  "+""+this.CTAFIN+"   U.NEGOCIOS: "+""+this.descunineg));
        }

        public void Text7__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.sp_Registro_Sel.empresa, true);
        }

        public void Text29__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.identificadorEmp, true)+": "+""+ToString(sender,Format("{0:N0}",this.sp_Registro_Sel.rutemp), true)+" - "+""+ToString(sender,this.sp_Registro_Sel.digemp, true);
        }

        public void Text35__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.sp_Registro_Sel.diremp, true)+" - "+""+ToString(sender,this.sp_Registro_Sel.Comuna, true)+" - "+""+ToString(sender,this.sp_Registro_Sel.ciudad, true);
        }

        public void Text36__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.sp_Registro_Sel.giremp, true);
        }

        public void Text38__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "Teléfono:"+ToString(sender,this.sp_Registro_Sel.fonemp1, true);
        }

        public void Text65__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text65.TextFormat.Format(CheckExcelValue(sender, Time));
        }

        public void Text155__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text155.TextFormat.Format(CheckExcelValue(sender, "Emitido el"));
        }

        public void Text154__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;        }

        public string Text154_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text154.TextFormat.Format(CheckExcelValue(sender, "Página "+PageNumber+" de "+TotalPageCount));
        }

        public void GroupHeaderBand3__GetValue(System.Object sender, StiValueEventArgs e)
        {
            e.Value= this.sp_conAnalisisCtaCte.cuenta;
        }

        public void Text102__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "Cuenta:";
        }

        public void Text103__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text103.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisCtaCte.cuenta));
        }

        public void Text104__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.sp_conAnalisisCtaCte.NombreCuenta, true);
        }

        public void GroupHeaderBand4__GetValue(System.Object sender, StiValueEventArgs e)
        {
            e.Value= this.sp_conAnalisisCtaCte.ctacte;
        }

        public void GroupHeaderBand7__GetValue(System.Object sender, StiValueEventArgs e)
        {
            e.Value= this.sp_conAnalisisCtaCte.tipo_docto;
        }

        public void GroupHeaderBand8__GetValue(System.Object sender, StiValueEventArgs e)
        {
            e.Value= this.sp_conAnalisisCtaCte.num_docto;
        }

        public void Text108__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "Debe";
        }

        public void Text110__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "Haber";
        }

        public void Text115__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "Saldo";
        }

        public void Text116__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,identificadorEmp, true);
        }

        public void Text50__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "Unidad de Negocio";
        }

        public void Text51__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "Cod. Uni.";
        }

        public void GroupFooterBand8_AfterPrint(System.Object sender, System.EventArgs e)
        {
            Saldoenlinea= new Decimal(0);
        }

        public void Text62__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Abs( Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber)  )}";
            e.StoreToPrinted = true;        }

        public string Text62_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text62.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)ChangeType(Text62_Sum1.GetValue(), typeof(decimal), true)-(decimal)ChangeType(Text62_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text61__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;        }

        public string Text61_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text61.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text61_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text60__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand4,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;        }

        public string Text60_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text60.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text60_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text79__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text79.TextFormat.Format(CheckExcelValue(sender, ""+""+this.sp_conAnalisisCtaCte.ctacte+"-"+""+this.sp_conAnalisisCtaCte.digcte));
        }

        public void Text83__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.sp_conAnalisisCtaCte.nomcte, true);
        }

        public void Text75__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text75.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisCtaCte.descripcion));
        }

        public void Text76__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text76.TextFormat.Format(CheckExcelValue(sender, this.sp_conAnalisisCtaCte.uni_negocio));
        }

        public void GroupFooterBand4_AfterPrint(System.Object sender, System.EventArgs e)
        {
            Saldoenlinea= new Decimal(0);
        }

        private void Text132_Conditions(object sender, EventArgs e)
        {
            if (this.Resumen == 0) 
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void Text132__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text132.TextFormat.Format(CheckExcelValue(sender, "Total Cuenta"));
        }

        public void Text129__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;        }

        public string Text129_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text129.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text129_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text130__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(GroupHeaderBand3,sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;        }

        public string Text130_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text130.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text130_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text131__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber)  )}";
            e.StoreToPrinted = true;        }

        public string Text131_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text131.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)ChangeType(Text131_Sum1.GetValue(), typeof(decimal), true)-(decimal)ChangeType(Text131_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text44__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text44.TextFormat.Format(CheckExcelValue(sender, "Total Cuenta"));
        }

        private void Text66_Conditions(object sender, EventArgs e)
        {
            if (this.Resumen == 0) 
            {
                ((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Red);
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new System.Drawing.Font("Arial", 8F), Stimulsoft.Report.Components.StiConditionPermissions.All);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void Text66__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text66.TextFormat.Format(CheckExcelValue(sender, "Total Informe"));
        }

        public void Text67__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.debe)}";
            e.StoreToPrinted = true;        }

        public string Text67_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text67.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text67_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text68__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{Sum(sp_conAnalisisCtaCte.haber)}";
            e.StoreToPrinted = true;        }

        public string Text68_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text68.TextFormat.Format(CheckExcelValue(sender, (decimal)ChangeType(Text68_Sum.GetValue(), typeof(decimal), true)));
        }

        public void Text69__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#{ Abs(   Sum(sp_conAnalisisCtaCte.debe)-Sum(sp_conAnalisisCtaCte.haber) )}";
            e.StoreToPrinted = true;        }

        public string Text69_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            return Text69.TextFormat.Format(CheckExcelValue(sender, Math.Abs((decimal)ChangeType(Text69_Sum1.GetValue(), typeof(decimal), true)-(decimal)ChangeType(Text69_Sum2.GetValue(), typeof(decimal), true))));
        }

        public void Text45__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text45.TextFormat.Format(CheckExcelValue(sender, "Total Informe"));
        }

        private void PorRut_Conditions(object sender, EventArgs e)
        {
            if (this.Condicion != 3) 
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void Text1__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.titulo, true);
        }

        public void Text4__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text4.TextFormat.Format(CheckExcelValue(sender, "FECHA:"+""+Format("{0:dd.MM.yyyy}",this.FECINI)+"  al "+""+Format("{0:dd.MM.yyyy}",this.FECFIN)+"    "+""+identificadorEmp+": "+""+this.RUTINI+" Hasta "+""+this.RUTFIN));
        }

        public void Text19__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text19.TextFormat.Format(CheckExcelValue(sender, "CUENTAS: "+""+this.CTAINI+" hasta  "+""+this.CTAFIN+"   U.NEGOCIOS: "+""+this.descunineg));
        }

        public void Text22__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.sp_Registro_Sel.empresa, true);
        }

        public void Text23__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.identificadorEmp, true)+": "+""+ToString(sender,Format("{0:N0}",this.sp_Registro_Sel.rutemp), true)+" - "+""+ToString(sender,this.sp_Registro_Sel.digemp, true);
        }

        public void Text27__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.sp_Registro_Sel.diremp, true)+" - "+""+ToString(sender,this.sp_Registro_Sel.Comuna, true)+" - "+""+ToString(sender,this.sp_Registro_Sel.ciudad, true);
        }

        public void Text41__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = ToString(sender,this.sp_Registro_Sel.giremp, true);
        }

        public void Text37__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "Teléfono:    "+ToString(sender,this.sp_Registro_Sel.fonemp1, true);
        }

        public void Text64__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text64.TextFormat.Format(CheckExcelValue(sender, Time));
        }

        public void Text77__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = Text77.TextFormat.Format(CheckExcelValue(sender, "Emitido el"));
        }

        public void Text78__GetValue(System.Object sender, StiGetValueEventArgs e)
        {
            e.Value = "#%#Página {PageNumber} de {TotalPageCount}";
            e.StoreToPrinted = true;        }
    }
}
