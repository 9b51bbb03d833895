// Report "Libro de Caja" (LibroDeCaja.dll): the handlers the components are wired to
// (the data and totals of page 2, Libro de Ingreso, and all of page 3, Libro de Egreso, written like page 2's).
using System;
using System.Drawing;
using Stimulsoft.Report;

namespace Reports
{
    public partial class Report : Stimulsoft.Report.StiReport
    {
        /// <summary>
        /// Each handler from here down to the field handlers returns fixed heading text for the
        /// Libro de Ingreso section. No data source is read, so the label is identical on every
        /// page and row.
        /// </summary>
        public void _INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "INGRESOS";
        }

        /// <summary>
        /// The text matches the expense heading further down, but the two sections keep separate
        /// handlers, so editing one leaves the other unchanged.
        /// </summary>
        public void _RAZON_SOCIAL_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Razón Social";
        }

        public void _FECHA_OPERACION_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha Operación";
        }

        /// <summary>
        /// Label only. The matching amount is produced by TOTAL_INGRESOS_PERCIBIDOS__GetValue and
        /// its _End counterpart below.
        /// </summary>
        public void _TOTAL_INGRESOS_PERCIBIDOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Total Ingresos Percibidos";
        }

        public void _CANTIDAD_DOCUMENTOS_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cantidad de Documentos";
        }

        /// <summary>
        /// Field handlers from here read the current row of sp_conLibro_Caja. Each value therefore
        /// follows whichever row DataBand1 is rendering and changes row by row.
        /// </summary>
        public void CORRELATIVO_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibro_Caja.correlativo,true);
        }

        public void N__DOCUMENTO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibro_Caja.n_de_documento,true);
        }

        public void TIPO_DOCUMENTO_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibro_Caja.Desdocsii,true);
        }

        public void RUT_RECEPTOR__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibro_Caja.rut_receptor,true);
        }

        public void RAZON_SOCIAL_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibro_Caja.razon_social,true);
        }

        /// <summary>
        /// Reads percibos_por_cobrar, spelled exactly as the data source exposes it.
        /// </summary>
        public void PERCIBIDOS_COBRAR__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibro_Caja.percibos_por_cobrar,true);
        }

        public void GLOSA_DE_OPERACION_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibro_Caja.glosa_linea,true);
        }

        public void FECHA_OPERACION_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Unlike the text fields, the date goes through CheckExcelValue and then the
            // component's own TextFormat. The printed date pattern is therefore set on
            // FECHA_OPERACION_INGRESOS, not in this code.
            e.Value = this.FECHA_OPERACION_INGRESOS.TextFormat.Format(CheckExcelValue(sender,sp_conLibro_Caja.fecha_operacion));
        }

        public void MONTO_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Formatted the same way as the date. The same monto field is added to
            // TOTAL_INGRESOS_PERCIBIDOS_Sum in DataBand1__Rendering, so every printed row amount
            // is also part of the income total.
            e.Value = this.MONTO_INGRESOS.TextFormat.Format(CheckExcelValue(sender,sp_conLibro_Caja.monto));
        }

        public void TOTAL_INGRESOS_PERCIBIDOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The expression after #%# is stored only as a placeholder. The printed total comes
            // from TOTAL_INGRESOS_PERCIBIDOS_GetValue_End, which is attached in
            // Page2__ColumnEndRender and reads TOTAL_INGRESOS_PERCIBIDOS_Sum instead of evaluating
            // this Sum expression.
            e.Value = "#%#{Sum(DataBand1,sp_conLibro_Caja.monto)}";
            e.StoreToPrinted = true;
        }

        public string TOTAL_INGRESOS_PERCIBIDOS_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Reads the running sum and converts it to decimal with ChangeType. It then passes the
            // number through CheckExcelValue and this component's TextFormat. For rows with monto
            // 1000, 2500 and 500 since the sum was last initialised, GetValue gives 4000, and that
            // is the number formatted.
            return this.TOTAL_INGRESOS_PERCIBIDOS.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(TOTAL_INGRESOS_PERCIBIDOS_Sum.GetValue(),typeof(decimal),true)));
        }

        public void CANTIDAD_DOCUMENTOS_INGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Placeholder, as with the total above. The printed count comes from
            // CANTIDAD_DOCUMENTOS_INGRESOS_GetValue_End, which is attached only in
            // Page2__EndRender.
            e.Value = "#%#{Count(DataBand1)}";
            e.StoreToPrinted = true;
        }

        public string CANTIDAD_DOCUMENTOS_INGRESOS_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // The count is converted to decimal so it takes the same CheckExcelValue and
            // TextFormat path as the sums. Three DataBand1 rows since the last Init give a count
            // of 3, formatted by this component's TextFormat.
            return this.CANTIDAD_DOCUMENTOS_INGRESOS.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(CANTIDAD_DOCUMENTOS_INGRESOS_Count.GetValue(),typeof(decimal),true)));
        }

        /// <summary>
        /// Runs when DataBand2 begins. Every flow and result accumulator that DataBand2__Rendering
        /// feeds is initialised and every matching text is blanked, so the totals attached in
        /// DataBand2__EndRender cover only this pass's rows. An accumulator added to
        /// DataBand2__Rendering needs its Init here too, or it keeps the previous pass's amounts.
        /// </summary>
        public void DataBand2__BeginRender(object sender, System.EventArgs e)
        {
            this.TOT_MONTO_FLUJO_INGRESOS_Sum.Init();
            // Blanking TextValue leaves nothing from an earlier pass in the box until the delegate
            // set in DataBand2__EndRender supplies the new text.
            this.TOT_MONTO_FLUJO_INGRESOS.TextValue = "";
            this.TOT_MONTO_FLUJO_EGRESOS_Sum.Init();
            this.TOT_MONTO_FLUJO_EGRESOS.TextValue = "";
            // SALDO_FLUJO_CAJA and RESULTADOS each hold two accumulators, one fed with income and
            // one with expense. Both halves are reset here; resetting only one would pair a fresh
            // half with a stale one.
            this.SALDO_FLUJO_CAJA_Sum1.Init();
            this.SALDO_FLUJO_CAJA_Sum2.Init();
            this.SALDO_FLUJO_CAJA.TextValue = "";
            this.TOTAL_INGRESOS_Sum.Init();
            this.TOTAL_INGRESOS.TextValue = "";
            this.TOTAL_EGRESOS_Sum.Init();
            this.TOTAL_EGRESOS.TextValue = "";
            this.RESULTADOS_Sum1.Init();
            this.RESULTADOS_Sum2.Init();
            this.RESULTADOS.TextValue = "";
        }

/// <summary>
/// Page 3 header handlers start here. The company fields among them are read from sp_Registro_Sel
/// instead of the expense rows.
/// </summary>
public void Text77__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "LIBRO DE EGRESO";
}

public void Text78__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Reads nombre_fantasia from sp_Registro_Sel, the same source the letterhead fields below use.
e.Value = this.ToString(sender,sp_Registro_Sel.nombre_fantasia,true);
}

public void Text81__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Fecha :";
}

public void Text82__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "al";
}

public void Text83__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// fecini is formatted through CheckExcelValue and then Text83's own TextFormat. Text83 and Text84
// can therefore carry different date patterns if their formats are set differently.
e.Value = this.Text83.TextFormat.Format(CheckExcelValue(sender,fecini));
}

public void Text84__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Same path as Text83, applied to fecfin.
e.Value = this.Text84.TextFormat.Format(CheckExcelValue(sender,fecfin));
}

/// <summary>
/// Text79 stays enabled only when folio is 1 and desde is zero or negative. If either test fails,
/// it gets the fixed text colour, a transparent background, bold 8-point Arial and no border sides,
/// and is then disabled.
/// </summary>
private void Text79_Conditions(object sender, System.EventArgs e)
		{
			if(folio!=1)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				// The border that follows is cloned and reassigned before its Side is set to None,
				// so the change is made on a fresh copy instead of on the border object the
				// component held.
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
				// Once disabled, the desde branch below is skipped.
				return;
			}
			// A positive desde hands the folio to Text12, so this one is switched off.
			if (desde>0)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				// This branch has no return, but nothing follows it, so the method ends either
				// way.
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
			}
		}

public void Text79__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Placeholder kept for later evaluation; the printed text comes from Text79_GetValue_End.
e.Value = "#%#FOLIO: {PageNumber}";
// The text that replaces this placeholder is attached by ReportWordsToEnd__EndRender, together
// with the Text80 and Text108 delegates.
e.StoreToPrinted = true;
}

public string Text79_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
// Page 1 prints FOLIO: 1, since no desde offset is applied here.
return "FOLIO: "+this.ToString(sender,PageNumber,true);
}

/// <summary>
/// Counterpart of Text79_Conditions: Text80 stays enabled only when folio is 1 and desde is not
/// zero. It uses the same disabling styles.
/// </summary>
private void Text80_Conditions(object sender, System.EventArgs e)
		{
			if(folio!=1)
			{
				((Stimulsoft.Report.Components.IStiTextBrush)sender).TextBrush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.FromArgb(((int) (((byte) (255)))), ((int) (((byte) (183)))), ((int) (((byte) (117)))), ((int) (((byte) (64))))));
				((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
				Stimulsoft.Report.Components.StiConditionHelper.ApplyFont(sender, new Font("Arial", 8f, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold)))),Stimulsoft.Report.Components.StiConditionPermissions.All);
				((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
				((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
				((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
				// Returning here stops the desde check from restyling a component that is already
				// disabled.
				return;
			}
			// Zero desde leaves the folio to Text11, so this one is switched off.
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

public void Text80__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The #%# prefix with StoreToPrinted keeps this expression as a placeholder; the printed text
// comes from Text80_GetValue_End, so the two must stay equal in meaning.
e.Value = "#%#FOLIO: {desde + PageNumber - 1}";
e.StoreToPrinted = true;
}

public string Text80_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
// Folio numbering starts at desde on the first page. With desde = 120, page 1 prints FOLIO: 120
// and page 4 prints FOLIO: 123.
return "FOLIO: " +this.ToString(sender,(desde + PageNumber) - 1,true);
}

/// <summary>
/// Whenever membrete is not 1, Text72 is restyled and disabled. Text73, Text74, Text75, Text76 and
/// Text120 apply the identical test, so these six components show or hide as one block.
/// </summary>
private void Text72_Conditions(object sender, System.EventArgs e)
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

public void Text72__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Company name from sp_Registro_Sel. Whether it shows is decided by Text72_Conditions, not here.
e.Value = this.ToString(sender,sp_Registro_Sel.empresa,true);
}

private void Text73_Conditions(object sender, System.EventArgs e)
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

public void Text73__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Address, comuna and city are joined by ", ". An empty part still leaves its separator in place.
e.Value = this.ToString(sender,sp_Registro_Sel.diremp,true) + ", " + this.ToString(sender,sp_Registro_Sel.Comuna,true) + ", " + this.ToString(sender,sp_Registro_Sel.ciudad,true);
}

private void Text74_Conditions(object sender, System.EventArgs e)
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

public void Text74__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Prints giremp as it stands, with no prefix, unlike the representative lines that follow.
e.Value = this.ToString(sender,sp_Registro_Sel.giremp,true);
}

private void Text75_Conditions(object sender, System.EventArgs e)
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

public void Text75__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The prefix is added unconditionally. If nombre_rep converts to an empty string, the line reads
// just "REP. LEGAL: ".
e.Value = "REP. LEGAL: "  + this.ToString(sender,sp_Registro_Sel.nombre_rep,true);
}

private void Text76_Conditions(object sender, System.EventArgs e)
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

public void Text76__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// With a numeric RUT, N0 groups digits using the current culture's thousands separator and drops
// decimals. For example, 12345678 becomes 12,345,678 under en-US. The check digit follows after "
// - ".
e.Value = "RUT REP.: "  + this.ToString(sender,this.Format("{0:N0}",sp_Registro_Sel.rut_rep),true) + " - " +this.ToString(sender,sp_Registro_Sel.dv_rep,true);
}

private void Text120_Conditions(object sender, System.EventArgs e)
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

public void Text120__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Same formatting as the legal representative's RUT in Text8, applied to the company RUT and its
// digit.
e.Value = "RUT: "  + this.ToString(sender,this.Format("{0:N0}",sp_Registro_Sel.rutemp),true) + " - " +this.ToString(sender,sp_Registro_Sel.digemp,true);
}

public void Text107__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Same as Text36: the space makes Time a string before formatting.
e.Value = this.Text107.TextFormat.Format(CheckExcelValue(sender,(" "+Time)));
}

public void Text108__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// Same deferred page count as Text26; the final text comes from Text108_GetValue_End.
e.Value = "#%#{PageNofM}";
e.StoreToPrinted = true;
}

public string Text108_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
		{
// Returns PageNofM as text. This runs through the delegate attached in
// ReportWordsToEnd__EndRender, not from the placeholder set above.
return this.ToString(sender,PageNofM,true);
}

/// <summary>
/// Fixed column headings for the Libro de Egreso table follow. Pagados/Adeudados heads the column
/// filled from the Saldo field in PAGADOS_ADEUDADOS__GetValue.
/// </summary>
public void _PAGOS_ADEUDADOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Pagados/Adeudados";
}

public void _REGISTRO_OPERACIONES_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// The heading keeps its trailing space as written.
e.Value = "REGISTRO DE OPERACIONES ";
}

public void _MONTO_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Monto";
}

public void _GLOSA_OPERACION_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Glosa de Operacion";
}

public void _CORRELATIVO_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Correlativo";
}

public void _N_DOCUMENTO_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
// \x00B0 is the degree sign, so the heading prints as N° Documento.
e.Value = "N\x00B0 Documento";
}

public void _TIPO_DOCUMENTO_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
		{
e.Value = "Tipo documento";
}

        /// <summary>
        /// Page 3 is enabled only when Condicion equals 2. Any other value gives the page a
        /// transparent brush and no border sides, then disables it. With Condicion set to 1, for
        /// example, Page3 is switched off and the expense ledger is not rendered.
        /// </summary>
        private void Page3_Conditions(object sender, System.EventArgs e)
        {
            if(Condicion!=2)
            {
                ((Stimulsoft.Report.Components.IStiBrush)sender).Brush = new Stimulsoft.Base.Drawing.StiSolidBrush(System.Drawing.Color.Transparent);
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border = (Stimulsoft.Base.Drawing.StiBorder)((Stimulsoft.Report.Components.IStiBorder)sender).Border.Clone();
                ((Stimulsoft.Report.Components.IStiBorder)sender).Border.Side = Stimulsoft.Base.Drawing.StiBorderSides.None;
                ((Stimulsoft.Report.Components.StiComponent)sender).Enabled = false;
            }
        }

        public void _RUT_EMISOR_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The header is built from identificadorEmp followed by " Emisor". It is read from
            // identificadorEmp, not from a data row, so it stays the same throughout the page.
            e.Value = this.ToString(sender,identificadorEmp,true) + " Emisor";
        }

        public void _EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "EGRESOS";
        }

        public void _RAZON_SOCIAL_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Razón Social";
        }

        public void _FECHA_OPERACION_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Fecha Operación";
        }

        public void _TOTAL_EGRESOS_PERCIBIDOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The label says Pagados while the component name says PERCIBIDOS. The printed word is
            // the one in this string.
            e.Value = "Total Egresos Pagados";
        }

        public void _CANTIDAD_DOCUMENTOS_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = "Cantidad de Documentos";
        }

        public void CORRELATIVO_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Field handlers from here read the current row of sp_conLibroDeCaja_Egreso, the
            // source DataBand3 walks. Each value therefore follows the expense row being rendered.
            e.Value = this.ToString(sender,sp_conLibroDeCaja_Egreso.correlativo,true);
        }

        public void N__DOCTO__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibroDeCaja_Egreso.num_docto,true);
        }

        public void TIPO_DOCUMENTO_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibroDeCaja_Egreso.Desdocsii,true);
        }

        public void RUT_EMISOR_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibroDeCaja_Egreso.rut_emisor,true);
        }

        public void RAZON_SOCIAL_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibroDeCaja_Egreso.razon_social,true);
        }

        public void PAGADOS_ADEUDADOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The Pagados/Adeudados column is filled from the Saldo field, converted to text like
            // the other plain fields.
            e.Value = this.ToString(sender,sp_conLibroDeCaja_Egreso.Saldo,true);
        }

        public void GLOSA_DE_OPERACION_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            e.Value = this.ToString(sender,sp_conLibroDeCaja_Egreso.glosa_linea,true);
        }

        public void FECHA_OPERACION_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // The date and amount pass through CheckExcelValue and the component's TextFormat,
            // matching the income page.
            e.Value = this.FECHA_OPERACION_EGRESOS.TextFormat.Format(CheckExcelValue(sender,sp_conLibroDeCaja_Egreso.fecha_operacion));
        }

        public void MONTO_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Each printed monto here is also added to TOTAL_EGRESOS_PERCIBIDOS_Sum in
            // DataBand3__Rendering.
            e.Value = this.MONTO_EGRESOS.TextFormat.Format(CheckExcelValue(sender,sp_conLibroDeCaja_Egreso.monto));
        }

        public void TOTAL_EGRESOS_PERCIBIDOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Placeholder only. DataBand3__EndRender attaches
            // TOTAL_EGRESOS_PERCIBIDOS_GetValue_End, which supplies the printed sum.
            e.Value = "#%#{Sum(DataBand3,sp_conLibroDeCaja_Egreso.monto)}";
            e.StoreToPrinted = true;
        }

        public string TOTAL_EGRESOS_PERCIBIDOS_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Same conversion path as the income total. Expense rows with monto 300 and 700 since
            // DataBand3__BeginRender give 1000, which this component's TextFormat then formats.
            return this.TOTAL_EGRESOS_PERCIBIDOS.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(TOTAL_EGRESOS_PERCIBIDOS_Sum.GetValue(),typeof(decimal),true)));
        }

        public void CANTIDAD_DOCUMENTOS_EGRESOS__GetValue(object sender, Stimulsoft.Report.Events.StiGetValueEventArgs e)
        {
            // Placeholder. The count's printed text is attached in DataBand3__EndRender together
            // with the sum, so both cover the same band.
            e.Value = "#%#{Count(DataBand3)}";
            e.StoreToPrinted = true;
        }

        public string CANTIDAD_DOCUMENTOS_EGRESOS_GetValue_End(Stimulsoft.Report.Components.StiComponent sender)
        {
            // Two DataBand3 rows since the last Init give a count of 2. The decimal conversion
            // lets the count share the sums' formatting path.
            return this.CANTIDAD_DOCUMENTOS_EGRESOS.TextFormat.Format(CheckExcelValue(sender,(decimal)ChangeType(CANTIDAD_DOCUMENTOS_EGRESOS_Count.GetValue(),typeof(decimal),true)));
        }
    }
}
