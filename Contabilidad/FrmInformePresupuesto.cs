/*
 * On load, the form reads the accounting parameters to prefill the period and month, fills the
 * month, business-unit and item lists, and sets its title from Tag. Each end of the group range
 * can be typed, and leaving the box looks up that group's name for the current period, or picked
 * in the help dialog, which hands its choice back through MdlVariables.retornoInteger. Printing
 * requires both group codes to be numeric and then hands the form itself to
 * FrmMenuPrincipal.Informe.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Presupuesto anual (Tag 0, Informe 8, PreInformeAnual.dll) y comparativo (Tag 1, Informe 9,
    /// PreInformeComparativo.dll): periodo, mes, unidad de negocio, item y grupos inicial y final (ayuGrupoPresupuesto).
    /// Informe lee estos controles.
    /// </summary>
    public partial class FrmInformePresupuesto : DevComponents.DotNetBar.Office2007Form
    {
        public FrmInformePresupuesto()
        {
            // The handler is attached before the controls are built, but it runs only when the
            // form is shown, so by then the controls exist and the caller has had the chance to
            // set Tag.
            Load += FrmInformePresupuesto_Load;
            InitializeComponent();
        }

        private void FrmInformePresupuesto_Load(object sender, EventArgs e)
        {
            var parametros = new ClsParametrosCon(MdlVariables.StrCon);
            parametros.Leer();
            TxtPeriodo.Value = parametros.Periodo;
            ListasInforme.Meses(CmbMes, parametros.Mes);
            ListasInforme.Unidades(CmbCodUniNeg, "TODAS");
            ListasInforme.Items(CmbItem);
            // Tag 1 gives the comparative title, and any other value gives the annual one.
            Text = Conversions.ToInteger(Tag) == 1 ? "Presupuesto Comparativo" : "Presupuesto Anual";
        }

        /// <summary>La descripcion del grupo del periodo (preGrupos), vacia si no existe.</summary>
        private string NombreGrupo(string codigo)
        {
            var grupo = new ClsPresupuesto(MdlVariables.StrCon);
            grupo.periodo = Conversions.ToString(TxtPeriodo.Value);
            grupo.codigo = codigo;
            // The numeric check skips the read for blank or typed text, so an entry like "abc"
            // just clears the description. The lookup uses the period shown at that moment.
            if (Versioned.IsNumeric(codigo) && grupo.LeerGrupo())
                return grupo.nomgrupo;
            return "";
        }

        private void BuscarGrupo(TextBox numero, TextBox descripcion)
        {
            var ayuda = new ayuGrupoPresupuesto();
            // The help dialog receives the period through its Tag, in a dictionary keyed
            // "Periodo".
            ayuda.Tag = new Dictionary<string, string> { { "Periodo", Conversions.ToString(TxtPeriodo.Value) } };
            // This is reset to 0 first, so a dialog closed without a choice leaves 0 and both
            // boxes keep their text.
            MdlVariables.retornoInteger = 0;
            ayuda.ShowDialog();
            if (MdlVariables.retornoInteger != 0)
            {
                numero.Text = Conversions.ToString(MdlVariables.retornoInteger);
                descripcion.Text = NombreGrupo(numero.Text);
            }
        }

        private void BtnGrupo_Click(object sender, EventArgs e)
        {
            BuscarGrupo(txtNumero, txtdescripcion);
        }

        private void BtnGrupo2_Click(object sender, EventArgs e)
        {
            BuscarGrupo(txtNumero2, txtdescripcion2);
        }

        private void txtNumero_Leave(object sender, EventArgs e)
        {
            txtdescripcion.Text = NombreGrupo(txtNumero.Text);
        }

        private void txtNumero2_Leave(object sender, EventArgs e)
        {
            txtdescripcion2.Text = NombreGrupo(txtNumero2.Text);
        }

        private void BtnImprimir_Click(object sender, EventArgs e)
        {
            // Only numeric form is checked. The defaults "0" and "99999999" pass, so an untouched
            // form prints the full group range.
            if (!Versioned.IsNumeric(txtNumero.Text) || !Versioned.IsNumeric(txtNumero2.Text))
            {
                MdlVariables.Alerta_Msgbox("Debe ingresar el grupo inicial y el grupo final", "Alerta");
                return;
            }

            // The form itself is passed so Informe can read its controls. Tag 1 selects report 9,
            // otherwise 8.
            My.MyProject.Forms.FrmMenuPrincipal.Informe(Conversions.ToInteger(Tag) == 1 ? 9 : 8, this);
        }
    }
}
