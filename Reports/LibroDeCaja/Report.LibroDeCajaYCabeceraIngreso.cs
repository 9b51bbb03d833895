/*
 * Supplies the event handlers behind a Stimulsoft cash-book report. Each GetValue handler sets the
 * text of one component: a fixed header caption, a field of the current sp_conLibroDeCaja row, a
 * field of the sp_Registro_Sel company record, or a report variable. Totals and page counters are
 * first set as "#%#{...}" expressions with StoreToPrinted. A paired _GetValue_End method later
 * returns the final formatted text, read from the named aggregate objects. The Conditions handlers
 * read the variables Condicion, folio, membrete and desde, and a component they do not select is
 * restyled and then gets Enabled set to false.
 */
using System;
using System.Data;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Printing;

using System.Windows.Forms;

using Stimulsoft.Report;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Components.Texts;
using Stimulsoft.Report.Units;
using Stimulsoft.Base.Drawing;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Text36 shows Time with a leading space. The value passes through CheckExcelValue and
        /// then Text36's own TextFormat, so its displayed form follows the format set on that
        /// component.
        /// </summary>
        public void Text36__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = this.Text36.TextFormat.Format(CheckExcelValue(sender,(" "+Time)));
}

/// <summary>
/// PageNofM is stored on the printed component as an expression rather than evaluated here, and
/// Text26_GetValue_End returns the text once the page total is available.
/// </summary>
public void Text26__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "#%#{PageNofM}";
e.StoreToPrinted = true;
}

public string Text26_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
return this.ToString(sender,PageNofM,true);
}

public void _FECHA_OP__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Fecha OP.";
}

public void _RUT_EMISOR__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The column caption takes its prefix from identificadorEmp, so the label changes with that
// variable; for example, a value "ID" gives "ID Emisor".
e.Value = this.ToString(sender,identificadorEmp,true) + " Emisor";
}

public void _GLOSA__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Glosa movimiento";
}

public void _NRO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Nro";
}

public void _PERIODO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Periodo";
}

public void _TIPO_OPERACION__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The \r\n splits the caption over two lines inside the header cell. MONTO_TOTAL and MONTO_AFECTO
// headers below use the same split.
e.Value = "Tipo \r\nOperacion";
}

public void _FOLIO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Folio";
}

public void _TIPO_DOCTO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Tipo Docto";
}

public void _MONTO_TOTAL__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Monto Total\r\nFlujo";
}

public void _MONTO_AFECTO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Monto Afecto\r\na Base Imp";
}

public void PERIODO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Each per-row handler reads the current sp_conLibroDeCaja row and converts the field to text
// through ToString, with the component passed as sender.
e.Value = this.ToString(sender,sp_conLibroDeCaja.periodo,true);
}

public void TIPO_OPERACION__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = this.ToString(sender,sp_conLibroDeCaja.tipo_operacion,true);
}

public void FOLIO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = this.ToString(sender,sp_conLibroDeCaja.FOLIO,true);
}

public void TIPO_DOCTO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = this.ToString(sender,sp_conLibroDeCaja.tipo_docto,true);
}

public void NRO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = this.ToString(sender,sp_conLibroDeCaja.correlativo,true);
}

public void FECHA_OP__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Date and amount columns go through CheckExcelValue and the component's TextFormat instead of
// ToString, so their display format is defined on FECHA_OP, MONTO_TOTAL and MONTO_AFECTO.
e.Value = this.FECHA_OP.TextFormat.Format(CheckExcelValue(sender,sp_conLibroDeCaja.fecha_operacion));
}

public void RUT_EMISOR__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = this.ToString(sender,sp_conLibroDeCaja.rut_proveedor,true);
}

public void GLOSA_MOVIMIENTO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = this.ToString(sender,sp_conLibroDeCaja.glosa_linea,true);
}

public void MONTO_TOTAL__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = this.MONTO_TOTAL.TextFormat.Format(CheckExcelValue(sender,sp_conLibroDeCaja.monto_total));
}

public void MONTO_AFECTO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = this.MONTO_AFECTO.TextFormat.Format(CheckExcelValue(sender,sp_conLibroDeCaja.monto_afecto));
}

public void _FLUJO_INGRESOS_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Flujo de Ingresos y Egresos";
}

public void _TOT_MONTO_FLUJO_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Total Monto Flujo Ingresos";
}

public void _TOT_MONTO_FLUJO_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Total Monto Flujo Egresos";
}

public void _SALDO_FLUJO_CAJA__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Saldo Flujo Caja";
}

public void _MONTOS_AFECTAN_BASE_IMPONIBLE__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Montos que Afectan la Base Imponible";
}

public void _TOTAL_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Ingresos";
}

public void _TOTAL_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Egresos";
}

public void _RESULTADOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Resultados";
}

/// <summary>
/// The sum of Monto_Ingreso is kept as an expression with StoreToPrinted.
/// TOT_MONTO_FLUJO_INGRESOS_GetValue_End later fills in the finished total from the aggregate.
/// </summary>
public void TOT_MONTO_FLUJO_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "#%#{Sum(sp_conLibroDeCaja.Monto_Ingreso)}";
e.StoreToPrinted = true;
}

public string TOT_MONTO_FLUJO_INGRESOS_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
// ChangeType converts the aggregate's object result to decimal before the cast, and the total is
// then formatted by TOT_MONTO_FLUJO_INGRESOS.TextFormat.
return this.TOT_MONTO_FLUJO_INGRESOS.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(TOT_MONTO_FLUJO_INGRESOS_Sum.GetValue(),typeof(decimal),true)));
}

public void TOT_MONTO_FLUJO_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "#%#{Sum(sp_conLibroDeCaja.Monto_Egreso)}";
e.StoreToPrinted = true;
}

public string TOT_MONTO_FLUJO_EGRESOS_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
// Works like the ingresos total, but reads TOT_MONTO_FLUJO_EGRESOS_Sum, the aggregate for
// Sum(Monto_Egreso).
return this.TOT_MONTO_FLUJO_EGRESOS.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(TOT_MONTO_FLUJO_EGRESOS_Sum.GetValue(),typeof(decimal),true)));
}

public void SALDO_FLUJO_CAJA__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The cash balance is incoming flow minus outgoing flow. For example, ingresos of 1,500,000 and
// egresos of 900,000 give 600,000, and a larger egreso total gives a negative balance.
e.Value = "#%#{Sum(sp_conLibroDeCaja.Monto_Ingreso) - Sum(sp_conLibroDeCaja.Monto_Egreso)}";
e.StoreToPrinted = true;
}

public string SALDO_FLUJO_CAJA_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
// The subtraction mirrors the stored expression, with Sum1 as the first term (Monto_Ingreso) and
// Sum2 as the second (Monto_Egreso). Swapping them would flip the sign of the balance.
return this.SALDO_FLUJO_CAJA.TextFormat.Format(CheckExcelValue(sender,((decimal)ChangeType(SALDO_FLUJO_CAJA_Sum1.GetValue(),typeof(decimal),true) - (decimal)ChangeType(SALDO_FLUJO_CAJA_Sum2.GetValue(),typeof(decimal),true))));
}

public void TOTAL_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// SumIf over DataBand2 adds monto_afecto only for rows whose tipo_operacion equals "Ingreso"
// exactly. Rows with any other value add nothing to this total.
e.Value = "#%#{SumIf(DataBand2,sp_conLibroDeCaja.monto_afecto,sp_conLibroDeCaja.tipo_operacion == \"Ingreso\")}";
e.StoreToPrinted = true;
}

public string TOTAL_INGRESOS_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
return this.TOTAL_INGRESOS.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(TOTAL_INGRESOS_Sum.GetValue(),typeof(decimal),true)));
}

public void TOTAL_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Uses the same filter as TOTAL_INGRESOS but matches "Egreso", so only those rows' monto_afecto
// are added.
e.Value = "#%#{SumIf(DataBand2,sp_conLibroDeCaja.monto_afecto,sp_conLibroDeCaja.tipo_operacion == \"Egreso\")}";
e.StoreToPrinted = true;
}

public string TOTAL_EGRESOS_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
return this.TOTAL_EGRESOS.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(TOTAL_EGRESOS_Sum.GetValue(),typeof(decimal),true)));
}

public void RESULTADOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The result on taxable amounts is the Ingreso SumIf minus the Egreso SumIf. For example, rows
// Ingreso 100, Ingreso 50 and Egreso 30 give 150 − 30 = 120.
e.Value = "#%#{SumIf(DataBand2,sp_conLibroDeCaja.monto_afecto,sp_conLibroDeCaja.tipo_operacion == \"Ingreso\") - SumIf(DataBand2,sp_conLibroDeCaja.monto_afecto,sp_conLibroDeCaja.tipo_operacion == \"Egreso\")}";
e.StoreToPrinted = true;
}

public string RESULTADOS_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
// RESULTADOS_Sum1 and RESULTADOS_Sum2 follow the two SumIf terms in the order they appear in the
// stored expression.
return this.RESULTADOS.TextFormat.Format(CheckExcelValue(sender,((decimal)ChangeType(RESULTADOS_Sum1.GetValue(),typeof(decimal),true) - (decimal)ChangeType(RESULTADOS_Sum2.GetValue(),typeof(decimal),true))));
}

/// <summary>
/// Hides the attached component unless Condicion is 1. The background is made transparent, border
/// sides are removed, and Enabled is set to false so the component is not rendered.
/// </summary>
private void Page2_Conditions(object sender, System.EventArgs e)
		{
			if(Condicion!=1)
			{
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}
public void Text9__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "LIBRO DE INGRESO";
}

public void Text10__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The trade-name line comes from nombre_fantasia in the sp_Registro_Sel record.
e.Value = this.ToString(sender,sp_Registro_Sel.nombre_fantasia,true);
}

public void Text13__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Fecha :";
}

public void Text14__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "al";
}

public void Text15__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The start of the date range comes from fecini and the end from fecfin. Each is formatted by its
// own component's TextFormat.
e.Value = this.Text15.TextFormat.Format(CheckExcelValue(sender,fecini));
}

public void Text16__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = this.Text16.TextFormat.Format(CheckExcelValue(sender,fecfin));
}

/// <summary>
/// Text11 and Text12 are alternative folio labels, and both are disabled when folio is not 1. When
/// folio is 1, Text11 stays enabled only if desde is not positive, and Text12 only if desde is not
/// zero. So with desde 0 the folio is the plain page number, and with a positive desde it is
/// offset.
/// </summary>
private void Text11_Conditions(object sender, System.EventArgs e)
		{
			if(folio!=1)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
				// Returning here skips the desde test, whose branch would only repeat the same
				// restyling on a component that is already disabled.
				return;
			}
			// A positive desde means Text12 carries the offset folio, so this plain page-number
			// label is hidden.
			if (desde>0)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}
public void Text11__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// PageNumber is stored as an expression and resolved by Text11_GetValue_End, which builds the same
// "FOLIO: " prefix in code.
e.Value = "#%#FOLIO: {PageNumber}";
e.StoreToPrinted = true;
}

public string Text11_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
return "FOLIO: "+this.ToString(sender,PageNumber,true);
}

private void Text12_Conditions(object sender, System.EventArgs e)
		{
			if(folio!=1)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
				return;
			}
			// With desde at zero there is no offset, so Text11 carries the folio and this label is
			// hidden.
			if (desde==0)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}
public void Text12__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Folio numbering starts at desde on page 1. For example, desde 120 gives folios 120, 121 and 122
// on pages 1 to 3.
e.Value = "#%#FOLIO: {desde + PageNumber - 1}";
e.StoreToPrinted = true;
}

public string Text12_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
// Applies the same offset as the stored expression; with desde 120, page 3 prints "FOLIO: 122".
return "FOLIO: " +this.ToString(sender,(desde + PageNumber) - 1,true);
}

/// <summary>
/// Text1, Text2, Text4, Text7, Text8 and Text29 form the company letterhead. Each of their
/// Conditions handlers disables its component when membrete is not 1, after the same restyling used
/// for the folio labels.
/// </summary>
private void Text1_Conditions(object sender, System.EventArgs e)
		{
			if(membrete!=1)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}
public void Text1__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The company name comes from the empresa field of sp_Registro_Sel.
e.Value = this.ToString(sender,sp_Registro_Sel.empresa,true);
}

private void Text2_Conditions(object sender, System.EventArgs e)
		{
			if(membrete!=1)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}
public void Text2__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The address line joins diremp, Comuna and ciudad in that order, separated by ", ".
e.Value = this.ToString(sender,sp_Registro_Sel.diremp,true) + ", " + this.ToString(sender,sp_Registro_Sel.Comuna,true) + ", " + this.ToString(sender,sp_Registro_Sel.ciudad,true);
}

private void Text4_Conditions(object sender, System.EventArgs e)
		{
			if(membrete!=1)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}
public void Text4__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The giremp field of sp_Registro_Sel is shown as is, with no prefix.
e.Value = this.ToString(sender,sp_Registro_Sel.giremp,true);
}

private void Text7_Conditions(object sender, System.EventArgs e)
		{
			if(membrete!=1)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}
public void Text7__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The legal representative's name follows a fixed "REP. LEGAL: " prefix.
e.Value = "REP. LEGAL: "  + this.ToString(sender,sp_Registro_Sel.nombre_rep,true);
}

private void Text8_Conditions(object sender, System.EventArgs e)
		{
			if(membrete!=1)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}
public void Text8__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// {0:N0} prints rut_rep with group separators and no decimals in the current culture; for example,
// 12345678 becomes "12,345,678" under en-US. The dv_rep check digit follows after " - ".
e.Value = "RUT REP.: "  + this.ToString(sender,this.Format("{0:N0}",sp_Registro_Sel.rut_rep),true) + " - " +this.ToString(sender,sp_Registro_Sel.dv_rep,true);
}

private void Text29_Conditions(object sender, System.EventArgs e)
		{
			if(membrete!=1)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}
public void Text29__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Uses the same layout as the representative line, but for the company: rutemp grouped with N0,
// then " - " and digemp.
e.Value = "RUT: "  + this.ToString(sender,this.Format("{0:N0}",sp_Registro_Sel.rutemp),true) + " - " +this.ToString(sender,sp_Registro_Sel.digemp,true);
}

public void Text105__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Text105 and Text106 repeat the time and page-of-total pattern of Text36 and Text26, including
// the leading space before Time.
e.Value = this.Text105.TextFormat.Format(CheckExcelValue(sender,(" "+Time)));
}

public void Text106__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Works like Text26: PageNofM is stored as an expression, and Text106_GetValue_End returns the
// final page text.
e.Value = "#%#{PageNofM}";
e.StoreToPrinted = true;
}

public string Text106_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
return this.ToString(sender,PageNofM,true);
}

public void _PERCIBIDOS_POR_COBRAR__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Percibidos/por Cobrar";
}

public void _REGISTRO_OPERACIONES_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "REGISTRO DE OPERACIONES ";
}

public void _MONTO_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Monto";
}

public void _GLOSA_OPERACION_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Glosa de Operacion";
}

public void _CORRELATIVO_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Correlativo";
}

public void _N_DOCUMENTO_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// \x00B0 is the degree sign, which follows the N to form the number abbreviation in the caption.
e.Value = "N\x00B0 Documento";
}

public void _TIPO_DOCUMENTO_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Tipo documento";
}

public void _RUT_RECEPTOR__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Like the emisor header, this caption takes its prefix from identificadorEmp, with " Receptor"
// appended.
e.Value = this.ToString(sender,identificadorEmp,true) + " Receptor";
}
   }
}
