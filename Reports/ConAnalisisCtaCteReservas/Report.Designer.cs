namespace Reports {
    using System;
    using Stimulsoft.Controls;
    using Stimulsoft.Base.Drawing;
    using Stimulsoft.Report;
    using Stimulsoft.Report.Dialogs;
    using Stimulsoft.Report.Components;
    using Stimulsoft.Report.Dictionary;
    using System.Windows.Forms;
    
    
    public partial class Report : Stimulsoft.Report.StiReport {
        
        public System.DateTime FECINI;
        
        public System.DateTime FECFIN;
        
        public string CTAINI;
        
        public string CTAFIN;
        
        public string RUTINI;
        
        public string RUTFIN;
        
        public string RutEmpresa;
        
        public int Resumen;
        
        public int Condicion;
        
        public bool SoloSaldo;
        
        public decimal Saldoenlinea;

        public string descunineg;

        public int UNINEGINI;

        public int clasificacion;

        public string identificadorEmp;

        public string titulo;

        public bool betaCtaCte;

        public StiPage Por_Cuenta_Vertical_Resumida;
        
        public StiPageHeaderBand PageHeaderBand5;
        
        public StiText Text39;
        
        public StiText Text40;
        
        public StiText Text42;
        
        public StiText Text43;
        
        public StiText Text57;
        
        public StiText Text58;
        
        public StiText Text59;
        
        public StiText Text63;
        
        public StiPageFooterBand PageFooterBand5;
        
        public StiText Text84;
        
        public StiText Text85;
        
        public StiText Text86;
        
        public StiGroupHeaderBand GroupHeaderBand17;
        
        public StiText Text87;
        
        public StiText Text88;
        
        public StiText Text89;
        
        public StiGroupHeaderBand GroupHeaderBand18;
        
        public StiGroupHeaderBand GroupHeaderBand19;
        
        public StiGroupHeaderBand GroupHeaderBand20;
        
        public StiHeaderBand HeaderBand7;
        
        public StiText Text90;
        
        public StiText Text91;
        
        public StiText Text93;
        
        public StiText Text94;
        
        public StiText Text95;
        
        public StiText Text92;
        
        public StiDataBand DataBand5;
        
        public StiGroupFooterBand GroupFooterBand20;
        
        public StiGroupFooterBand GroupFooterBand19;
        
        public StiGroupFooterBand GroupFooterBand18;
        
        public StiText Text118;
        
        public StiSumDecimalFunctionService Text118_Sum;
        
        public StiText Text119;
        
        public StiSumDecimalFunctionService Text119_Sum;
        
        public StiText Text120;
        
        public StiText Text121;
        
        public StiText Text122;
        
        public StiText Text123;
        
        public StiText Text117;
        
        public StiSumDecimalFunctionService Text117_Sum1;

        public StiSumDecimalFunctionService Text117_Sum2;
        
        public StiGroupFooterBand GroupFooterBand17;
        
        public StiText Text125;
        
        public StiSumDecimalFunctionService Text125_Sum;
        
        public StiText Text126;
        
        public StiSumDecimalFunctionService Text126_Sum;
        
        public StiText Text128;

        public StiText Text127;
        
        public StiSumDecimalFunctionService Text127_Sum1;

        public StiSumDecimalFunctionService Text127_Sum2;
        
        public StiReportSummaryBand ReportSummaryBand5;
        
        public StiText Text140;
        
        public StiSumDecimalFunctionService Text140_Sum;
        
        public StiText Text141;
        
        public StiSumDecimalFunctionService Text141_Sum;
        
        public StiText Text151;

        public StiText Text150;
        
        public StiSumDecimalFunctionService Text150_Sum1;

        public StiSumDecimalFunctionService Text150_Sum2;
        
        public StiWatermark Por_Cuenta_Vertical_Resumida_Watermark;
        
        public StiPage PorRutVertical;
        
        public StiPageHeaderBand PageHeaderBand3;
        
        public StiText Text3;
        
        public StiText Text81;
        
        public StiText Text82;
        
        public StiText Text96;
        
        public StiText Text97;
        
        public StiText Text98;
        
        public StiText Text73;
        
        public StiText Text80;
        
        public StiPageFooterBand PageFooterBand3;
        
        public StiText Text99;
        
        public StiText Text100;
        
        public StiText Text101;
        
        public StiGroupHeaderBand GroupHeaderBand9;
        
        public StiText Text105;
        
        public StiText Text106;
        
        public StiText Text107;
        
        public StiGroupHeaderBand GroupHeaderBand10;
        
        public StiText Text109;
        
        public StiText Text111;
        
        public StiText Text112;
        
        public StiHeaderBand HeaderBand4;
        
        public StiText Text113;
        
        public StiText Text114;
        
        public StiText Text133;
        
        public StiText Text134;
        
        public StiText Text135;
        
        public StiText Text136;
        
        public StiText Text137;
        
        public StiText Text142;
        
        public StiText Text143;
        
        public StiText Text157;
        
        public StiText Text158;
        
        public StiText Text172;
        
        public StiGroupHeaderBand GroupHeaderBand11;
        
        public StiGroupHeaderBand GroupHeaderBand12;
        
        public StiDataBand DataBand1;
        
        public StiText Text144;
        
        public StiText Text145;
        
        public StiInteraction Text145_Interaction;
        
        public StiText Text146;
        
        public StiText Text147;
        
        public StiText Text153;
        
        public StiText Text148;
        
        public StiText Text149;
        
        public StiText Text171;
        
        public StiText Text173;
        
        public StiInteraction Text173_Interaction;
        
        public StiText Text174;
        
        public StiInteraction Text174_Interaction;
        
        public StiText Text175;
        
        public StiGroupFooterBand GroupFooterBand9;
        
        public StiGroupFooterBand GroupFooterBand10;
        
        public StiGroupFooterBand GroupFooterBand11;
        
        public StiText Text160;
        
        public StiSumDecimalFunctionService Text160_Sum;
        
        public StiText Text161;
        
        public StiSumDecimalFunctionService Text161_Sum;
        
        public StiText Text176;

        public StiSumDecimalFunctionService Text176_Sum1;

        public StiSumDecimalFunctionService Text176_Sum2;
        
        public StiText Text159;
        
        public StiGroupFooterBand GroupFooterBand12;
        
        public StiText Text163;
        
        public StiText Text164;
        
        public StiSumDecimalFunctionService Text164_Sum;
        
        public StiText Text165;
        
        public StiSumDecimalFunctionService Text165_Sum;
        
        public StiText Text177;

        public StiSumDecimalFunctionService Text177_Sum1;

        public StiSumDecimalFunctionService Text177_Sum2;
        
        public StiReportSummaryBand ReportSummaryBand3;
        
        public StiText Text167;
        
        public StiText Text168;
        
        public StiSumDecimalFunctionService Text168_Sum;
        
        public StiText Text169;
        
        public StiSumDecimalFunctionService Text169_Sum;
        
        public StiText Text178;

        public StiSumDecimalFunctionService Text178_Sum1;

        public StiSumDecimalFunctionService Text178_Sum2;
        
        public StiGroupHeaderBand GroupHeaderBand21;
        
        public StiText Text318;
        
        public StiText Text319;
        
        public StiWatermark PorRutVertical_Watermark;
        
        public StiPage PorUniNegVertical;
        
        public StiPageHeaderBand PageHeaderBand4;
        
        public StiText Text124;
        
        public StiText Text138;
        
        public StiText Text139;
        
        public StiText Text152;
        
        public StiText Text156;
        
        public StiText Text162;
        
        public StiText Text166;
        
        public StiText Text170;
        
        public StiPageFooterBand PageFooterBand4;
        
        public StiText Text179;
        
        public StiText Text180;
        
        public StiText Text181;
        
        public StiGroupHeaderBand GroupHeaderBand22;
        
        public StiText Text223;
        
        public StiText Text224;
        
        public StiGroupHeaderBand GroupHeaderBand13;
        
        public StiText Text182;
        
        public StiText Text183;
        
        public StiText Text184;
        
        public StiGroupHeaderBand GroupHeaderBand14;
        
        public StiText Text185;
        
        public StiText Text186;
        
        public StiText Text187;
        
        public StiHeaderBand HeaderBand2;
        
        public StiText Text188;
        
        public StiText Text189;
        
        public StiText Text190;
        
        public StiText Text191;
        
        public StiText Text192;
        
        public StiText Text193;
        
        public StiText Text194;
        
        public StiText Text195;
        
        public StiText Text196;
        
        public StiText Text197;
        
        public StiText Text198;
        
        public StiText Text199;
        
        public StiText Text325;
        
        public StiGroupHeaderBand GroupHeaderBand15;
        
        public StiGroupHeaderBand GroupHeaderBand16;
        
        public StiDataBand DataBand3;
        
        public StiText Text200;
        
        public StiText Text201;
        
        public StiInteraction Text201_Interaction;
        
        public StiText Text202;
        
        public StiText Text203;
        
        public StiText Text204;
        
        public StiText Text205;
        
        public StiText Text206;
        
        public StiText Text207;
        
        public StiText Text208;
        
        public StiInteraction Text208_Interaction;
        
        public StiText Text209;
        
        public StiInteraction Text209_Interaction;
        
        public StiText Text210;
        
        public StiText Text225;
        
        public StiGroupFooterBand GroupFooterBand13;
        
        public StiGroupFooterBand GroupFooterBand14;
        
        public StiGroupFooterBand GroupFooterBand15;
        
        public StiText Text214;
        
        public StiText Text211;
        
        public StiSumDecimalFunctionService Text211_Sum;
        
        public StiText Text212;
        
        public StiSumDecimalFunctionService Text212_Sum;
        
        public StiText Text213;

        public StiSumDecimalFunctionService Text213_Sum1;

        public StiSumDecimalFunctionService Text213_Sum2;
        
        public StiGroupFooterBand GroupFooterBand16;
        
        public StiText Text215;
        
        public StiText Text216;
        
        public StiSumDecimalFunctionService Text216_Sum;
        
        public StiText Text217;
        
        public StiSumDecimalFunctionService Text217_Sum;
        
        public StiText Text218;

        public StiSumDecimalFunctionService Text218_Sum1;

        public StiSumDecimalFunctionService Text218_Sum2;
        
        public StiGroupFooterBand GroupFooterBand26;
        
        public StiText Text320;
        
        public StiText Text321;
        
        public StiSumDecimalFunctionService Text321_Sum;
        
        public StiText Text322;
        
        public StiSumDecimalFunctionService Text322_Sum;
        
        public StiText Text324;

        public StiSumDecimalFunctionService Text324_Sum1;

        public StiSumDecimalFunctionService Text324_Sum2;
        
        public StiReportSummaryBand ReportSummaryBand4;
        
        public StiText Text219;
        
        public StiText Text220;
        
        public StiSumDecimalFunctionService Text220_Sum;
        
        public StiText Text221;
        
        public StiSumDecimalFunctionService Text221_Sum;
        
        public StiText Text222;

        public StiSumDecimalFunctionService Text222_Sum1;

        public StiSumDecimalFunctionService Text222_Sum2;
        
        public StiWatermark PorUniNegVertical_Watermark;
        
        public StiPage Por_Cuenta_Resumida;
        
        public StiPageHeaderBand PageHeaderBand2;
        
        public StiText Text2;
        
        public StiText Text5;
        
        public StiText Text6;
        
        public StiText Text7;
        
        public StiText Text29;
        
        public StiText Text35;
        
        public StiText Text36;
        
        public StiText Text38;
        
        public StiPageFooterBand PageFooterBand2;
        
        public StiText Text65;
        
        public StiText Text155;
        
        public StiText Text154;
        
        public StiGroupHeaderBand GroupHeaderBand3;
        
        public StiText Text102;
        
        public StiText Text103;
        
        public StiText Text104;
        
        public StiGroupHeaderBand GroupHeaderBand4;
        
        public StiGroupHeaderBand GroupHeaderBand7;
        
        public StiGroupHeaderBand GroupHeaderBand8;
        
        public StiHeaderBand HeaderBand3;
        
        public StiText Text108;
        
        public StiText Text110;
        
        public StiText Text115;
        
        public StiText Text116;
        
        public StiText Text50;
        
        public StiText Text51;
        
        public StiDataBand DataBand2;
        
        public StiGroupFooterBand GroupFooterBand8;
        
        public StiGroupFooterBand GroupFooterBand7;
        
        public StiGroupFooterBand GroupFooterBand4;
        
        public StiText Text62;
        
        public StiSumDecimalFunctionService Text62_Sum1;

        public StiSumDecimalFunctionService Text62_Sum2;
        
        public StiText Text61;
        
        public StiSumDecimalFunctionService Text61_Sum;
        
        public StiText Text60;
        
        public StiSumDecimalFunctionService Text60_Sum;
        
        public StiText Text79;
        
        public StiText Text83;
        
        public StiText Text75;
        
        public StiText Text76;
        
        public StiGroupFooterBand GroupFooterBand3;
        
        public StiText Text132;
        
        public StiText Text129;
        
        public StiSumDecimalFunctionService Text129_Sum;
        
        public StiText Text130;
        
        public StiSumDecimalFunctionService Text130_Sum;
        
        public StiText Text131;

        public StiSumDecimalFunctionService Text131_Sum1;

        public StiSumDecimalFunctionService Text131_Sum2;
        
        public StiText Text44;
        
        public StiReportSummaryBand ReportSummaryBand1;
        
        public StiText Text66;
        
        public StiText Text67;
        
        public StiSumDecimalFunctionService Text67_Sum;
        
        public StiText Text68;
        
        public StiSumDecimalFunctionService Text68_Sum;
        
        public StiText Text69;

        public StiSumDecimalFunctionService Text69_Sum1;

        public StiSumDecimalFunctionService Text69_Sum2;
        
        public StiText Text45;
        
        public StiWatermark Por_Cuenta_Resumida_Watermark;
        
        public StiPage PorRut;
        
        public StiPageHeaderBand PageHeaderBand1;
        
        public StiText Text1;
        
        public StiText Text4;
        
        public StiText Text19;
        
        public StiText Text22;
        
        public StiText Text23;
        
        public StiText Text27;
        
        public StiText Text41;
        
        public StiText Text37;
        
        public StiPageFooterBand PageFooterBand1;
        
        public StiText Text64;
        
        public StiText Text77;
        
        public StiText Text78;
        
        public StiGroupHeaderBand GroupHeaderBand1;
        
        public StiText Text30;
        
        public StiText Text26;
        
        public StiText Text28;
        
        public StiGroupHeaderBand GroupHeaderBand2;
        
        public StiText Text24;
        
        public StiText Text25;
        
        public StiText Text52;
        
        public StiHeaderBand HeaderBand1;
        
        public StiText Text11;
        
        public StiText Text10;
        
        public StiText Text12;
        
        public StiText Text13;
        
        public StiText Text9;
        
        public StiText Text14;
        
        public StiText Text15;
        
        public StiText Text8;
        
        public StiText Text17;
        
        public StiText Text18;
        
        public StiText Text20;
        
        public StiText Text46;
        
        public StiText Text47;
        
        public StiGroupHeaderBand GroupHeaderBand5;
        
        public StiGroupHeaderBand GroupHeaderBand6;
        
        public StiDataBand Datasp_conAnalisisCtaCte;
        
        public StiText Datasp_conAnalisisCtaCte_fecha;
        
        public StiText Datasp_conAnalisisCtaCte_numero;
        
        public StiInteraction Datasp_conAnalisisCtaCte_numero_Interaction;
        
        public StiText Datasp_conAnalisisCtaCte_TipoComprobante;
        
        public StiText Datasp_conAnalisisCtaCte_glosa_linea;
        
        public StiText Datasp_conAnalisisCtaCte_debe;
        
        public StiText Datasp_conAnalisisCtaCte_haber;
        
        public StiText Datasp_conAnalisisCtaCte_NombreDocto;
        
        public StiInteraction Datasp_conAnalisisCtaCte_NombreDocto_Interaction;
        
        public StiText Datasp_conAnalisisCtaCte_num_docto;
        
        public StiInteraction Datasp_conAnalisisCtaCte_num_docto_Interaction;
        
        public StiText Datasp_conAnalisisCtaCte_vencimiento;
        
        public StiText Text16;
        
        public StiText Text21;
        
        public StiText Text48;
        
        public StiText Text49;
        
        public StiGroupFooterBand GroupFooterBand6;
        
        public StiGroupFooterBand GroupFooterBand5;
        
        public StiGroupFooterBand GroupFooterBand2;
        
        public StiText Text56;
        
        public StiText Text53;
        
        public StiSumDecimalFunctionService Text53_Sum;
        
        public StiText Text54;
        
        public StiSumDecimalFunctionService Text54_Sum;
        
        public StiText Text55;

        public StiSumDecimalFunctionService Text55_Sum1;

        public StiSumDecimalFunctionService Text55_Sum2;
        
        public StiGroupFooterBand GroupFooterBand1;
        
        public StiText Text34;
        
        public StiText Text31;
        
        public StiSumDecimalFunctionService Text31_Sum;
        
        public StiText Text32;
        
        public StiSumDecimalFunctionService Text32_Sum;
        
        public StiText Text33;

        public StiSumDecimalFunctionService Text33_Sum1;

        public StiSumDecimalFunctionService Text33_Sum2;
        
        public StiReportSummaryBand ReportSummaryBand2;
        
        public StiText Text70;
        
        public StiText Text71;
        
        public StiSumDecimalFunctionService Text71_Sum;
        
        public StiText Text72;
        
        public StiSumDecimalFunctionService Text72_Sum;
        
        public StiText Text74;

        public StiSumDecimalFunctionService Text74_Sum1;

        public StiSumDecimalFunctionService Text74_Sum2;
        
        public StiWatermark PorRut_Watermark;
        
        public StiPage PorUniNeg;
        
        public StiPageHeaderBand PageHeaderBand6;
        
        public StiText Text226;
        
        public StiText Text227;
        
        public StiText Text228;
        
        public StiText Text229;
        
        public StiText Text230;
        
        public StiText Text231;
        
        public StiText Text232;
        
        public StiText Text233;
        
        public StiPageFooterBand PageFooterBand6;
        
        public StiText Text234;
        
        public StiText Text235;
        
        public StiText Text236;
        
        public StiGroupHeaderBand GroupHeaderBand27;
        
        public StiText Text289;
        
        public StiText Text290;
        
        public StiGroupHeaderBand GroupHeaderBand23;
        
        public StiText Text237;
        
        public StiText Text238;
        
        public StiText Text239;
        
        public StiGroupHeaderBand GroupHeaderBand24;
        
        public StiText Text240;
        
        public StiText Text241;
        
        public StiText Text242;
        
        public StiHeaderBand HeaderBand5;
        
        public StiText Text243;
        
        public StiText Text244;
        
        public StiText Text245;
        
        public StiText Text246;
        
        public StiText Text247;
        
        public StiText Text248;
        
        public StiText Text249;
        
        public StiText Text250;
        
        public StiText Text251;
        
        public StiText Text252;
        
        public StiText Text253;
        
        public StiText Text254;
        
        public StiText Text255;
        
        public StiGroupHeaderBand GroupHeaderBand25;
        
        public StiGroupHeaderBand GroupHeaderBand26;
        
        public StiDataBand DataBand4;
        
        public StiText Text256;
        
        public StiText Text257;
        
        public StiInteraction Text257_Interaction;
        
        public StiText Text258;
        
        public StiText Text259;
        
        public StiText Text260;
        
        public StiText Text261;
        
        public StiText Text262;
        
        public StiInteraction Text262_Interaction;
        
        public StiText Text263;
        
        public StiInteraction Text263_Interaction;
        
        public StiText Text264;
        
        public StiText Text265;
        
        public StiText Text266;
        
        public StiText Text267;
        
        public StiText Text268;
        
        public StiGroupFooterBand GroupFooterBand21;
        
        public StiGroupFooterBand GroupFooterBand22;
        
        public StiGroupFooterBand GroupFooterBand23;
        
        public StiText Text269;
        
        public StiText Text270;
        
        public StiSumDecimalFunctionService Text270_Sum;
        
        public StiText Text271;
        
        public StiSumDecimalFunctionService Text271_Sum;
        
        public StiText Text272;

        public StiSumDecimalFunctionService Text272_Sum1;

        public StiSumDecimalFunctionService Text272_Sum2;
        
        public StiGroupFooterBand GroupFooterBand24;
        
        public StiText Text273;
        
        public StiText Text274;
        
        public StiSumDecimalFunctionService Text274_Sum;
        
        public StiText Text275;
        
        public StiSumDecimalFunctionService Text275_Sum;
        
        public StiText Text276;

        public StiSumDecimalFunctionService Text276_Sum1;

        public StiSumDecimalFunctionService Text276_Sum2;
        
        public StiGroupFooterBand GroupFooterBand25;
        
        public StiText Text291;
        
        public StiText Text292;
        
        public StiSumDecimalFunctionService Text292_Sum;
        
        public StiText Text293;
        
        public StiSumDecimalFunctionService Text293_Sum;
        
        public StiText Text294;

        public StiSumDecimalFunctionService Text294_Sum1;

        public StiSumDecimalFunctionService Text294_Sum2;
        
        public StiReportSummaryBand ReportSummaryBand6;
        
        public StiText Text277;
        
        public StiText Text278;
        
        public StiSumDecimalFunctionService Text278_Sum;
        
        public StiText Text279;
        
        public StiSumDecimalFunctionService Text279_Sum;
        
        public StiText Text280;

        public StiSumDecimalFunctionService Text280_Sum1;

        public StiSumDecimalFunctionService Text280_Sum2;
        
        public StiWatermark PorUniNeg_Watermark;
        
        public Stimulsoft.Report.Print.StiPrinterSettings Report_PrinterSettings;
        
        public sp_conAnalisisCtaCteDataSource sp_conAnalisisCtaCte;
        
        public sp_Registro_SelDataSource sp_Registro_Sel;
    }
}
#pragma warning restore 1591
