/*
 * Browses and edits one period's chart of accounts. CargaCuentas fills the grid from
 * conPlanCuentas. A cell click works out the row's level from its Clase, Subclase and Imputacion
 * numbers, and Leer loads the row into a ClsPlandeCuentas and the form fields. The fields nivel,
 * naturaleza, clase and subclase hold the chosen row; the new-level and new-account dialogs
 * receive them together with the highest sibling code that UltimoCodigo finds in the loaded table.
 * Saving copies the fields back and reloads. Deleting first asks CuentaEnUso for an imputation
 * account with vouchers under the row. Every reload ends in Limpiar, so the row must be chosen
 * again.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    /// <summary>
    /// Plan de cuentas del periodo (conPlanCuentas) por ClsPlandeCuentas: la lista trae naturalezas, clases,
    /// subclases y cuentas de imputacion; FrmNuevaCuentaNivel agrega un nivel, FrmNuevaCuenta una cuenta; Grabar
    /// guarda la fila elegida con sus marcas y sus codigos IFRS, de balance clasificado y de estado de resultado
    /// (ayuIFRS, ayuBalanceClasificado, ayuEstadoResultado); Eliminar no borra cuentas con comprobantes (Uso).
    /// </summary>
    public partial class FrmPlandeCuentas : Office2007Form
    {
        /// <summary>
        /// Row loaded by Leer; null means nothing is chosen, and then Grabar and Eliminar return at
        /// once.
        /// </summary>
        private ClsPlandeCuentas unacuenta;
        private ClsParametrosCon ParametrosCon;
        /// <summary>
        /// The period's plan as last loaded, ordered by cuenta; UltimoCodigo and CuentaEnUso search
        /// this table rather than the database, so it only reflects changes after CargaCuentas
        /// runs.
        /// </summary>
        private DataTable cuentas;
        // Fila elegida: su nivel (1 naturaleza, 2 clase, 3 subclase, 4 cuenta) y sus cuatro numeros.
        private int nivel;
        private int naturaleza;
        private int clase;
        private int subclase;

        public FrmPlandeCuentas()
        {
            Load += FrmPlandeCuentas_Load;
            InitializeComponent();
        }

        private void FrmPlandeCuentas_Load(object sender, EventArgs e)
        {
            ParametrosCon = new ClsParametrosCon(MdlVariables.StrCon);
            ParametrosCon.Leer();
            TxtPeriodo.Minimum = 1900;
            TxtPeriodo.Maximum = 2999;
            // Math.Max lifts a period below the control's minimum to 1900, e.g. a parameter of 0
            // shows 1900; there is no matching cap at 2999.
            TxtPeriodo.Value = Math.Max(1900, ParametrosCon.Periodo);
            TxtCuenta.ReadOnly = true;
            CargaCuentas();
        }

        private int Periodo
        {
            // Every query, dialog Tag and delete reads the period from this control at call time.
            get { return Convert.ToInt32(TxtPeriodo.Value); }
        }

        private void TxtPeriodo_ValueChanged(object sender, EventArgs e)
        {
            // ParametrosCon is only set in the Load handler, so period changes made before Load do
            // not query the database.
            if (ParametrosCon != null)
                CargaCuentas();
        }

        private void CargaCuentas()
        {
            var cnn = new SqlConnection(MdlVariables.StrCon);
            try
            {
                var da = new SqlDataAdapter("SELECT cuenta, descripcion, Naturaleza, Clase, Subclase, Imputacion, Ifrs, balanceClas, estadoResul FROM conPlanCuentas WHERE periodo = @periodo ORDER BY cuenta", cnn);
                da.SelectCommand.Parameters.AddWithValue("@periodo", Periodo);
                cuentas = new DataTable();
                // Fill opens and closes the connection itself; the catch only shows the message.
                da.Fill(cuentas);
                dgvCuentas.DataSource = cuentas;
            }
            catch (Exception ex)
            {
                MdlVariables.Alerta_Msgbox(ex.Message, "Alerta");
            }
            // Runs after success or error alike, because the remembered selection may no longer
            // match the reloaded rows.
            Limpiar();
        }

        private void Limpiar()
        {
            unacuenta = null;
            nivel = 0;
            naturaleza = 0;
            clase = 0;
            subclase = 0;
            // Walks only the form's direct child controls, emptying TextBoxX texts and unchecking
            // CheckBox controls; controls nested in containers are not reached.
            foreach (Control c in Controls)
            {
                if (c is DevComponents.DotNetBar.Controls.TextBoxX)
                    c.Text = "";
                if (c is CheckBox)
                    ((CheckBox)c).Checked = false;
            }
        }

        private static int Numero(object valor)
        {
            // DBNull reads as 0, which NivelCuenta and UltimoCodigo treat as "no number at that
            // level".
            return Convert.IsDBNull(valor) ? 0 : Convert.ToInt32(valor);
        }

        /// <summary>Nivel de una fila del plan: 4 con imputacion, 3 con subclase, 2 con clase y 1 la naturaleza.</summary>
        public static int NivelCuenta(int clase, int subclase, int imputacion)
        {
            // Checked from the deepest level up, so any imputacion wins: (clase 2, subclase 0,
            // imputacion 0) gives 2, while (2, 1, 5) gives 4.
            if (imputacion > 0)
                return 4;
            if (subclase > 0)
                return 3;
            if (clase > 0)
                return 2;
            return 1;
        }

        private void dgvCuentas_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex < 0)
                return;
            // The grid is bound to a DataTable, so each bound item is a DataRowView of cuentas.
            DataRowView fila = (DataRowView)dgvCuentas.Rows[e.RowIndex].DataBoundItem;
            Leer(Conversions.ToString(fila["cuenta"]), NivelCuenta(Numero(fila["Clase"]), Numero(fila["Subclase"]), Numero(fila["Imputacion"])));
        }

        private void Leer(string cuenta, int nivelcuenta)
        {
            unacuenta = new ClsPlandeCuentas(MdlVariables.StrCon);
            unacuenta.Periodo = Periodo;
            unacuenta.Cuenta = cuenta;
            // Imputation accounts use Leer; the other levels use LeerCuentaNivel with the level. A
            // failed read clears the selection and the fields.
            bool leida = nivelcuenta == 4 ? unacuenta.Leer() : unacuenta.LeerCuentaNivel(1, nivelcuenta);
            if (!leida)
            {
                Limpiar();
                return;
            }
            nivel = nivelcuenta;
            // Missing parts become 0, and UltimoCodigo and CuentaEnUso then match them as 0.
            naturaleza = unacuenta.Naturaleza ?? 0;
            clase = unacuenta.Clase ?? 0;
            subclase = unacuenta.Subclase ?? 0;
            TxtCuenta.Text = unacuenta.Cuenta;
            TxtDescripcion.Text = unacuenta.Descripcion;
            ChkCtacte.Checked = unacuenta.MarcaCtacte == 1;
            ChkDocumento.Checked = unacuenta.MarcaDocumento == 1;
            ChkItem.Checked = unacuenta.MarcaItem == 1;
            ChkMoneda.Checked = unacuenta.MarcaMoneda == 1;
            ChkNegocio.Checked = unacuenta.MarcaNegocio == 1;
            ChkFlujo.Checked = unacuenta.marcaFlujo == 1;
            ChkAnalisis.Checked = unacuenta.marcaAnalisis == 1;
            TxtTipoAnalisis.Text = unacuenta.TipoAnalisis.ToString();
            TxtIfrs.Text = unacuenta.Ifrs;
            TxtBalanceClas.Text = unacuenta.balanceClas;
            TxtEstadoResul.Text = unacuenta.estadoResul;
            TxtCodForm22.Text = unacuenta.CodForm22;
            TxtClasForm1847.Text = unacuenta.ClasForm1847;
        }

        // Los tres planes de clasificacion se eligen con su ayuda, que recibe el periodo en Tag.
        private string Elegir(Form ayuda)
        {
            // Cleared before showing, so closing the help without choosing returns "" and the
            // callers leave their field unchanged.
            MdlVariables.retornoString = "";
            ayuda.Tag = Periodo;
            ayuda.ShowDialog();
            // A form shown with ShowDialog is not disposed on close, so it is disposed here after
            // the result is read.
            ayuda.Dispose();
            return MdlVariables.retornoString;
        }

        private void TxtIfrs_ButtonCustomClick(object sender, EventArgs e)
        {
            string codigo = Elegir(new ayuIFRS());
            if (codigo != "")
                TxtIfrs.Text = codigo;
        }

        private void TxtBalanceClas_ButtonCustomClick(object sender, EventArgs e)
        {
            string codigo = Elegir(new ayuBalanceClasificado());
            if (codigo != "")
                TxtBalanceClas.Text = codigo;
        }

        private void TxtEstadoResul_ButtonCustomClick(object sender, EventArgs e)
        {
            string codigo = Elegir(new ayuEstadoResultado());
            if (codigo != "")
                TxtEstadoResul.Text = codigo;
        }

        /// <summary>
        /// Mayor numero de un nivel entre los hermanos del plan cargado: nivel 1 la naturaleza, 2 la clase de la
        /// naturaleza, 3 la subclase de la clase y 4 la imputacion de la subclase.
        /// </summary>
        public static int UltimoCodigo(DataTable plan, int nivelNuevo, int nat, int cla, int sub)
        {
            // Starts at 0, so a parent with no children gives 0. Example: naturaleza 1 with clases
            // 1, 2 and 4, and nivelNuevo 2, gives 4; the caller gets this highest code, not the
            // next one.
            int ultimo = 0;
            foreach (DataRow r in plan.Rows)
            {
                int n = Numero(r["Naturaleza"]), c = Numero(r["Clase"]), s = Numero(r["Subclase"]), i = Numero(r["Imputacion"]);
                switch (nivelNuevo)
                {
                    case 1:
                        ultimo = Math.Max(ultimo, n);
                        break;
                    case 2:
                        if (n == nat)
                            ultimo = Math.Max(ultimo, c);
                        break;
                    case 3:
                        if (n == nat && c == cla)
                            ultimo = Math.Max(ultimo, s);
                        break;
                    case 4:
                        if (n == nat && c == cla && s == sub)
                            ultimo = Math.Max(ultimo, i);
                        break;
                }
            }
            return ultimo;
        }

        private void BtnNuevoNivel_Click(object sender, EventArgs e)
        {
            // Sin fila elegida se agrega una naturaleza; bajo una naturaleza una clase; bajo una clase, una
            // subclase o una cuenta, una subclase de esa clase.
            int nivelNuevo = Math.Min(nivel + 1, 3);
            var frm = new FrmNuevaCuentaNivel();
            // Positions: "1", new level, period, naturaleza, clase, subclase, and the highest
            // existing code at the new level. For example, with nivel 4 chosen the new level is
            // Math.Min(5, 3) = 3.
            frm.Tag = new string[] { "1", nivelNuevo.ToString(), Periodo.ToString(), naturaleza.ToString(), clase.ToString(), subclase.ToString(),
                                     UltimoCodigo(cuentas, nivelNuevo, naturaleza, clase, subclase).ToString() };
            frm.ShowDialog();
            // The dialog reports a save by replacing Tag with a string; if Tag is still the array,
            // nothing is reloaded.
            bool grabado = frm.Tag is string;
            frm.Dispose();
            if (grabado)
                CargaCuentas();
        }

        private void BtnNuevaCuenta_Click(object sender, EventArgs e)
        {
            // Only a subclase (3) or an account (4) supplies the three numbers the new account
            // needs; in both cases the account goes under that subclase.
            if (nivel < 3)
            {
                MdlVariables.Alerta_Msgbox("Elija la Sub-Clase o una Cuenta de ella", "Alerta");
                return;
            }
            var frm = new FrmNuevaCuenta();
            frm.Tag = new string[] { "1", Periodo.ToString(), naturaleza.ToString(), clase.ToString(), subclase.ToString(),
                                     UltimoCodigo(cuentas, 4, naturaleza, clase, subclase).ToString(), "" };
            frm.ShowDialog();
            // The string left in Tag is the new account's code. It is read only after the reload,
            // because CargaCuentas clears the selection.
            string nueva = frm.Tag as string;
            frm.Dispose();
            if (nueva != null)
            {
                CargaCuentas();
                Leer(nueva, 4);
            }
        }

        private void BtnGrabar_Click(object sender, EventArgs e)
        {
            if (unacuenta == null)
                return;
            if (TxtDescripcion.Text.Trim() == "")
            {
                MdlVariables.Alerta_Msgbox("Ingrese la Descripción", "Alerta");
                return;
            }
            unacuenta.Descripcion = TxtDescripcion.Text.Trim();
            unacuenta.MarcaCtacte = ChkCtacte.Checked ? 1 : 0;
            unacuenta.MarcaDocumento = ChkDocumento.Checked ? 1 : 0;
            unacuenta.MarcaItem = ChkItem.Checked ? 1 : 0;
            unacuenta.MarcaMoneda = ChkMoneda.Checked ? 1 : 0;
            unacuenta.MarcaNegocio = ChkNegocio.Checked ? 1 : 0;
            unacuenta.marcaFlujo = ChkFlujo.Checked ? 1 : 0;
            unacuenta.marcaAnalisis = ChkAnalisis.Checked ? 1 : 0;
            // Conversion.Val takes the leading number of the text, e.g. "3x" gives 3 and "" gives
            // 0.
            unacuenta.TipoAnalisis = Conversions.ToInteger(Conversion.Val(TxtTipoAnalisis.Text));
            unacuenta.Ifrs = TxtIfrs.Text.Trim();
            unacuenta.balanceClas = TxtBalanceClas.Text.Trim();
            unacuenta.estadoResul = TxtEstadoResul.Text.Trim();
            unacuenta.CodForm22 = TxtCodForm22.Text.Trim();
            unacuenta.ClasForm1847 = TxtClasForm1847.Text.Trim();
            // Kept before saving because the reload inside the success branch sets unacuenta to
            // null and nivel to 0; Leer then chooses the same row again.
            string cuenta = unacuenta.Cuenta;
            int nivelcuenta = nivel;
            if (unacuenta.Grabar())
            {
                MdlVariables.Info_Msgbox("Cuenta Grabada", "Grabar");
                CargaCuentas();
                Leer(cuenta, nivelcuenta);
            }
        }

        /// <summary>
        /// Primera cuenta de imputacion bajo la fila elegida (o ella misma) que tiene comprobantes en el periodo;
        /// null si ninguna los tiene.
        /// </summary>
        public static string CuentaEnUso(DataTable plan, int periodo, int nivelFila, int nat, int cla, int sub, string cuenta)
        {
            foreach (DataRow r in plan.Rows)
            {
                // Only imputation rows are checked for vouchers. A level-4 row matches by its own
                // code; the other levels match by number prefix. For example, nivelFila 2 with nat
                // 1 and cla 3 takes every account with Naturaleza 1 and Clase 3, whatever its
                // Subclase.
                if (Numero(r["Imputacion"]) == 0)
                    continue;
                bool debajo = nivelFila == 4 ? Conversions.ToString(r["cuenta"]) == cuenta
                    : Numero(r["Naturaleza"]) == nat && (nivelFila < 2 || Numero(r["Clase"]) == cla) && (nivelFila < 3 || Numero(r["Subclase"]) == sub);
                if (!debajo)
                    continue;
                var c = new ClsPlandeCuentas(MdlVariables.StrCon);
                c.Periodo = periodo;
                c.Cuenta = Conversions.ToString(r["cuenta"]);
                // One Uso query per matching account; the first account with vouchers stops the
                // search.
                if (c.Uso(1))
                    return c.Cuenta;
            }
            return null;
        }

        private void BtnEliminar_Click(object sender, EventArgs e)
        {
            if (unacuenta == null)
                return;
            string usada = CuentaEnUso(cuentas, Periodo, nivel, naturaleza, clase, subclase, unacuenta.Cuenta);
            if (usada != null)
            {
                MdlVariables.Alerta_Msgbox("La Cuenta " + usada + " tiene Comprobantes, no se puede eliminar", "Eliminar");
                return;
            }
            // Deleting a naturaleza, clase or subclase also removes what hangs below it, so the
            // question warns of that.
            string pregunta = nivel == 4 ? "¿Esta Seguro?" : "Se eliminarán también sus niveles y cuentas. ¿Esta Seguro?";
            if (MdlVariables.PreguntaSimple_Msgbox(pregunta, "Eliminar") != (int)DialogResult.Yes)
                return;
            // Level 4, and any level other than 1 to 3, goes to Borrar.
            switch (nivel)
            {
                case 1:
                    unacuenta.Eliminar_Naturaleza(Periodo, 1);
                    break;
                case 2:
                    unacuenta.Eliminar_Clase(Periodo, 1);
                    break;
                case 3:
                    unacuenta.Eliminar_Subclase(Periodo, 1);
                    break;
                default:
                    unacuenta.Borrar(Periodo, 1);
                    break;
            }
            // Reloads after any of the four deletes, which also clears the selection.
            CargaCuentas();
        }

        private void BtnSalir_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
