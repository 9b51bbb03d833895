/*
 * Builds the main ribbon form. The constructor gives the form's working fields their starting
 * values, subscribes the form's own Load, FormClosing and Shown events, and then runs
 * InitializeComponent. After that it sets the current thread to STA when it is not already, and
 * sends unhandled UI-thread exceptions to an ExceptionHandler instance. Designer controls are
 * exposed in two ways: plain auto-properties only store the control, while wrapped properties keep
 * a private backing field and, on each assignment, move one of this form's handlers from the
 * outgoing control to the incoming one. Because InitializeComponent goes through these setters,
 * the wrapped controls are wired by the time it returns, and the Load handler then calls Show on
 * the form itself.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO.Pipes;
using System.Threading;
using System.Data.SqlClient;
using System.Windows.Forms;
using System.Net.Sockets;
using System.Net.Http;
using System.Net.NetworkInformation;
using DevComponents;
using DevComponents.DotNetBar;
using DevComponents.AdvTree;
using System.Runtime.CompilerServices;
using CifraSol;
using MiviLor;
using Microsoft.VisualBasic.CompilerServices;

namespace Contabilidad
{
    public partial class FrmMenuPrincipal : Office2007RibbonForm
    {

        /// <summary>
        /// The field defaults below are set before InitializeComponent runs, because control
        /// setters inside it attach handlers that may fire during setup and read these fields.
        /// </summary>
        public FrmMenuPrincipal() : base()
        {
            // Each FrmMenuPrincipal gets its own ClsConexion through this field, so two instances
            // of the form do not share this object here.
            oConexion = new ClsConexion();
            // OK and NO start false, so both read as unset until other code assigns them.
            OK = false;
            NO = false;
            // Of the flags set here, inicio_app and pipeok start true, while OK, NO and
            // omiteControlUsuario start false. Any code that reads them before another assignment
            // sees these values.
            inicio_app = true;
            // filtro starts as an empty dictionary rather than null, so lookups and Count work
            // before anything is added. As with any Dictionary, Add with a key already present
            // throws, while the indexer overwrites the existing entry.
            filtro = new Dictionary<string, string>();
            omiteControlUsuario = false;
            // SortOrder is written with its full System.Data.SqlClient name because
            // System.Windows.Forms, which is also imported, has its own SortOrder type, and the
            // short name would be ambiguous.
            Headers = new Dictionary<string, System.Data.SqlClient.SortOrder>();
            // msg and resppipe are non-null from the start, so members such as Length can be used
            // on them before any other value is assigned.
            msg = "";
            resppipe = "";
            pipeok = true;
            // toolTip1 is built with the parameterless constructor, so it is not added to any
            // components container here.
            toolTip1 = new System.Windows.Forms.ToolTip();
            // Load, FormClosing and Shown are subscribed before InitializeComponent, so they are
            // in place however the designer code changes the form.
            Load += FrmMenuPrincipal_Load;
            FormClosing += FrmMenuPrincipal_FormClosing;
            // Shown is raised only the first time the form is displayed, after Load has run. The
            // Load handler below calls Show itself.
            Shown += FrmMenuPrincipal_Shown;
            // InitializeComponent assigns each control through the property setters below, and
            // those setters attach the Click, KeyDown and CheckedChanged handlers. Assigning the
            // backing fields directly would leave those controls unwired.
            InitializeComponent();
            // This runs after InitializeComponent has created every control, so it does not change
            // the apartment those controls were created under. When the thread is already STA, as
            // Windows Forms needs for clipboard, drag-and-drop and common dialogs, the condition
            // is false and SetApartmentState is not called.
            if (System.Threading.Thread.CurrentThread.GetApartmentState() != System.Threading.ApartmentState.STA) System.Threading.Thread.CurrentThread.SetApartmentState(System.Threading.ApartmentState.STA);

            // Application.ThreadException is a static event, so this handler covers unhandled
            // exceptions from every form's message loop on the UI thread, not only this form.
            // Exceptions on worker threads do not reach it.
            ExceptionHandler application_thread_exception = new ExceptionHandler();
            // Each construction of this form adds one more subscription, and nothing in the shown
            // code removes it.
            System.Windows.Forms.Application.ThreadException += new System.Threading.ThreadExceptionEventHandler(application_thread_exception.OnThreadException);
        }

        /// <summary>
        /// Plain auto-properties like this one attach no handler. Events on these controls must be
        /// wired elsewhere.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn64 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        /// <summary>
        /// This is a wrapped property. The control lives in _BtnBajaMasiva, and the setter keeps
        /// BtnBajaMasiva_Click attached to whichever ButtonX is current.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonX BtnBajaMasiva
        {
            // DebuggerNonUserCode marks the accessor as non-user code, so with Just My Code
            // enabled the debugger steps over it instead of into it.
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                // Returns the backing field as it is, which is null until InitializeComponent or
                // other code assigns the button.
                return _BtnBajaMasiva;
            }

            // Synchronized locks on the form instance for the whole setter. Every synchronized
            // accessor in this class takes that same lock, so setters for different controls never
            // run at the same time.
            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // A new delegate is built on every set. Removing it from the old control still
                // works because delegates compare equal when they share the same target and
                // method.
                EventHandler eventHandler = BtnBajaMasiva_Click;
                // The outgoing control is copied into a local first because the field is
                // overwritten below, and the unhook must target the control being replaced.
                var withEventsField_BtnBajaMasiva = _BtnBajaMasiva;
                // The old control is unhooked before the swap, so replacing the button never
                // leaves it still calling the handler. A null value only unhooks.
                if (withEventsField_BtnBajaMasiva != null)
                {
                    withEventsField_BtnBajaMasiva.Click -= eventHandler;
                }

                // The setter is synchronized on the instance and the getter is not. Reads during a
                // swap can see either the old control or the new one.
                _BtnBajaMasiva = value;
                // The local is reloaded from the field just written, so the hook below attaches to
                // the new control, or to nothing when value is null.
                withEventsField_BtnBajaMasiva = _BtnBajaMasiva;
                // Assigning null leaves no control wired. Assigning the same control again unhooks
                // and rehooks it, so it keeps a single subscription.
                if (withEventsField_BtnBajaMasiva != null)
                {
                    withEventsField_BtnBajaMasiva.Click += eventHandler;
                }
            }
        }
        /// <summary>
        /// Auto-properties such as LblMotivo put Synchronized on the getter as well as the setter,
        /// so reading them takes the form lock, unlike the getters of the wrapped properties.
        /// </summary>
        internal virtual LabelX LblMotivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual System.Windows.Forms.ComboBox CmbMotivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        /// <summary>
        /// BtnImportBien wraps a ButtonItem rather than a ButtonX, but its Click event has the same
        /// EventHandler signature, so the wiring code is the same.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem BtnImportBien
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _BtnImportBien;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // Same unhook-then-hook pattern as BtnBajaMasiva, with Click routed to
                // BtnImportBien_Click.
                EventHandler eventHandler = BtnImportBien_Click;
                var withEventsField_BtnImportBien = _BtnImportBien;
                if (withEventsField_BtnImportBien != null)
                {
                    withEventsField_BtnImportBien.Click -= eventHandler;
                }

                // The field changes between the unhook and the hook, so at no point are both the
                // old and the new item subscribed.
                _BtnImportBien = value;
                withEventsField_BtnImportBien = _BtnImportBien;
                if (withEventsField_BtnImportBien != null)
                {
                    withEventsField_BtnImportBien.Click += eventHandler;
                }
            }
        }
        /// <summary>
        /// Assigning null here detaches BtnInformeMINEDUC_Click from the current item and leaves
        /// _BtnInformeMINEDUC null, so later reads of the property return null.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem BtnInformeMINEDUC
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _BtnInformeMINEDUC;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // Click routes to BtnInformeMINEDUC_Click. The old control is unhooked first so
                // only one subscription exists.
                EventHandler eventHandler = BtnInformeMINEDUC_Click;
                var withEventsField_BtnInformeMINEDUC = _BtnInformeMINEDUC;
                if (withEventsField_BtnInformeMINEDUC != null)
                {
                    withEventsField_BtnInformeMINEDUC.Click -= eventHandler;
                }

                _BtnInformeMINEDUC = value;
                withEventsField_BtnInformeMINEDUC = _BtnInformeMINEDUC;
                if (withEventsField_BtnInformeMINEDUC != null)
                {
                    withEventsField_BtnInformeMINEDUC.Click += eventHandler;
                }
            }
        }
        /// <summary>
        /// The ñ in BtnDiseñoBien, in its field and in its handler is part of each identifier, so a
        /// rename that drops it must change all three together.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem BtnDiseñoBien
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _BtnDiseñoBien;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // Click routes to BtnDiseñoBien_Click, following the same swap rules as the other
                // buttons.
                EventHandler eventHandler = BtnDiseñoBien_Click;
                var withEventsField_BtnDiseñoBien = _BtnDiseñoBien;
                if (withEventsField_BtnDiseñoBien != null)
                {
                    withEventsField_BtnDiseñoBien.Click -= eventHandler;
                }

                _BtnDiseñoBien = value;
                withEventsField_BtnDiseñoBien = _BtnDiseñoBien;
                if (withEventsField_BtnDiseñoBien != null)
                {
                    withEventsField_BtnDiseñoBien.Click += eventHandler;
                }
            }
        }
        /// <summary>
        /// The handler is attached to whatever object is stored, so a ButtonItem created in code
        /// and assigned here is wired just as one from InitializeComponent is.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem BtnCierrePeriodo
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _BtnCierrePeriodo;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // Click routes to BtnCierrePeriodo_Click. Reassigning the button moves the handler
                // to the new instance.
                EventHandler eventHandler = BtnCierrePeriodo_Click;
                var withEventsField_BtnCierrePeriodo = _BtnCierrePeriodo;
                if (withEventsField_BtnCierrePeriodo != null)
                {
                    withEventsField_BtnCierrePeriodo.Click -= eventHandler;
                }

                _BtnCierrePeriodo = value;
                withEventsField_BtnCierrePeriodo = _BtnCierrePeriodo;
                if (withEventsField_BtnCierrePeriodo != null)
                {
                    withEventsField_BtnCierrePeriodo.Click += eventHandler;
                }
            }
        }
        /// <summary>
        /// The check boxes, date pickers and combo boxes from here through CmbUninegActivo are only
        /// stored. Changing Checked, Value or the selection on them runs none of this form's
        /// handlers through these properties.
        /// </summary>
        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX ChkHoyActivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX ChkPorRangoActivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual System.Windows.Forms.DateTimePicker DtpFechaFinActivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual System.Windows.Forms.DateTimePicker DtpFechaIniActivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX ChkMesActActivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX ChkAnioAntActivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX ChkMesAntActivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX ChkAnioActActivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual LabelX LabelX61 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual System.Windows.Forms.ComboBox CmbUsuarioActivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual System.Windows.Forms.ComboBox CmbUninegActivo { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual LabelX LabelX85 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        /// <summary>
        /// The RibbonBar properties store containers only and attach nothing. Handlers are attached
        /// one button at a time through the wrapped properties.
        /// </summary>
        internal virtual RibbonBar RibbonBar28 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        /// <summary>
        /// ButtonItem8 keeps ButtonItem8_Click_1 attached to the current item, and assigning a
        /// different ButtonItem moves that handler to it.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem8
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ButtonItem8;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // This button is wired to ButtonItem8_Click_1, not a handler named
                // ButtonItem8_Click. Renaming the handler must keep this line in step.
                EventHandler eventHandler = ButtonItem8_Click_1;
                var withEventsField_ButtonItem8 = _ButtonItem8;
                if (withEventsField_ButtonItem8 != null)
                {
                    withEventsField_ButtonItem8.Click -= eventHandler;
                }

                _ButtonItem8 = value;
                withEventsField_ButtonItem8 = _ButtonItem8;
                if (withEventsField_ButtonItem8 != null)
                {
                    withEventsField_ButtonItem8.Click += eventHandler;
                }
            }
        }
        internal virtual RibbonBar RibbonBar26 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        /// <summary>
        /// ButtonItem7 pairs with ButtonItem7_Click_2, whose parameters must match EventHandler for
        /// the delegate assignment in this setter to compile.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem ButtonItem7
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ButtonItem7;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // This button is wired to ButtonItem7_Click_2. The suffix is part of the method
                // name and must match exactly.
                EventHandler eventHandler = ButtonItem7_Click_2;
                var withEventsField_ButtonItem7 = _ButtonItem7;
                if (withEventsField_ButtonItem7 != null)
                {
                    withEventsField_ButtonItem7.Click -= eventHandler;
                }

                _ButtonItem7 = value;
                withEventsField_ButtonItem7 = _ButtonItem7;
                if (withEventsField_ButtonItem7 != null)
                {
                    withEventsField_ButtonItem7.Click += eventHandler;
                }
            }
        }

        /// <summary>
        /// The context menu itself is stored without handlers. The two ToolStripMenuItem properties
        /// below carry the Click wiring.
        /// </summary>
        internal virtual System.Windows.Forms.ContextMenuStrip ContextMenuGrillaComprobantes { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        /// <summary>
        /// This follows the same swap steps with a Windows Forms ToolStripMenuItem instead of a
        /// DotNetBar type. Click on a ToolStripMenuItem is also an EventHandler, so the delegate
        /// type does not change.
        /// </summary>
        internal virtual System.Windows.Forms.ToolStripMenuItem MarcarTodosToolStripMenuItem
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _MarcarTodosToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // Click routes to MarcarTodosToolStripMenuItem_Click on the grid context menu
                // item.
                EventHandler eventHandler = MarcarTodosToolStripMenuItem_Click;
                var withEventsField_MarcarTodosToolStripMenuItem = _MarcarTodosToolStripMenuItem;
                if (withEventsField_MarcarTodosToolStripMenuItem != null)
                {
                    withEventsField_MarcarTodosToolStripMenuItem.Click -= eventHandler;
                }

                _MarcarTodosToolStripMenuItem = value;
                withEventsField_MarcarTodosToolStripMenuItem = _MarcarTodosToolStripMenuItem;
                if (withEventsField_MarcarTodosToolStripMenuItem != null)
                {
                    withEventsField_MarcarTodosToolStripMenuItem.Click += eventHandler;
                }
            }
        }
        /// <summary>
        /// This item pairs with its own handler, so unhooking it during a swap leaves
        /// MarcarTodosToolStripMenuItem_Click on the other item untouched.
        /// </summary>
        internal virtual System.Windows.Forms.ToolStripMenuItem DesmarcarTodosToolStripMenuItem
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _DesmarcarTodosToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // Click routes to DesmarcarTodosToolStripMenuItem_Click on the grid context menu
                // item.
                EventHandler eventHandler = DesmarcarTodosToolStripMenuItem_Click;
                var withEventsField_DesmarcarTodosToolStripMenuItem = _DesmarcarTodosToolStripMenuItem;
                if (withEventsField_DesmarcarTodosToolStripMenuItem != null)
                {
                    withEventsField_DesmarcarTodosToolStripMenuItem.Click -= eventHandler;
                }

                _DesmarcarTodosToolStripMenuItem = value;
                withEventsField_DesmarcarTodosToolStripMenuItem = _DesmarcarTodosToolStripMenuItem;
                if (withEventsField_DesmarcarTodosToolStripMenuItem != null)
                {
                    withEventsField_DesmarcarTodosToolStripMenuItem.Click += eventHandler;
                }
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonX BtnEliminaHonorarios
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _BtnEliminaHonorarios;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // The handler name begins with a lower-case "btn" while the property name begins
                // with "Btn". Both spellings must stay as they are.
                EventHandler eventHandler = btnEliminaHonorarios_Click;
                var withEventsField_BtnEliminaHonorarios = _BtnEliminaHonorarios;
                if (withEventsField_BtnEliminaHonorarios != null)
                {
                    withEventsField_BtnEliminaHonorarios.Click -= eventHandler;
                }

                _BtnEliminaHonorarios = value;
                withEventsField_BtnEliminaHonorarios = _BtnEliminaHonorarios;
                if (withEventsField_BtnEliminaHonorarios != null)
                {
                    withEventsField_BtnEliminaHonorarios.Click += eventHandler;
                }
            }
        }
        /// <summary>
        /// ChkCompEliminados is the only wrapped property here that listens to CheckedChanged, so
        /// its handler runs when the check state changes rather than on Click.
        /// </summary>
        internal virtual DevComponents.DotNetBar.Controls.CheckBoxX ChkCompEliminados
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ChkCompEliminados;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // CheckedChanged fires on code-driven changes to Checked as well as on user
                // clicks, including any initial value set while the form is built.
                EventHandler eventHandler = ChkCompEliminados_CheckedChanged;
                var withEventsField_ChkCompEliminados = _ChkCompEliminados;
                if (withEventsField_ChkCompEliminados != null)
                {
                    // The handler is removed from the previous checkbox so a replaced control
                    // stops triggering it.
                    withEventsField_ChkCompEliminados.CheckedChanged -= eventHandler;
                }

                _ChkCompEliminados = value;
                withEventsField_ChkCompEliminados = _ChkCompEliminados;
                if (withEventsField_ChkCompEliminados != null)
                {
                    withEventsField_ChkCompEliminados.CheckedChanged += eventHandler;
                }
            }
        }
        internal virtual RibbonBar RibbonBar27 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual DevComponents.DotNetBar.ButtonItem BtnGeneraComprobante
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _BtnGeneraComprobante;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // Click routes to BtnGeneraComprobante_Click, with the same null and swap rules as
                // the other buttons.
                EventHandler eventHandler = BtnGeneraComprobante_Click;
                var withEventsField_BtnGeneraComprobante = _BtnGeneraComprobante;
                if (withEventsField_BtnGeneraComprobante != null)
                {
                    withEventsField_BtnGeneraComprobante.Click -= eventHandler;
                }

                _BtnGeneraComprobante = value;
                withEventsField_BtnGeneraComprobante = _BtnGeneraComprobante;
                if (withEventsField_BtnGeneraComprobante != null)
                {
                    withEventsField_BtnGeneraComprobante.Click += eventHandler;
                }
            }
        }
        internal virtual DevComponents.DotNetBar.ButtonItem btnImportarComprasBD_Global
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnImportarComprasBD_Global;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // Click routes to btnImportarComprasBD_Global_Click. The property and its handler
                // share the lower-case prefix.
                EventHandler eventHandler = btnImportarComprasBD_Global_Click;
                var withEventsField_btnImportarComprasBD_Global = _btnImportarComprasBD_Global;
                if (withEventsField_btnImportarComprasBD_Global != null)
                {
                    withEventsField_btnImportarComprasBD_Global.Click -= eventHandler;
                }

                _btnImportarComprasBD_Global = value;
                withEventsField_btnImportarComprasBD_Global = _btnImportarComprasBD_Global;
                if (withEventsField_btnImportarComprasBD_Global != null)
                {
                    withEventsField_btnImportarComprasBD_Global.Click += eventHandler;
                }
            }
        }
        internal virtual RibbonBar GroupSuperint { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual DevComponents.DotNetBar.ButtonItem BtnSuperEduc
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _BtnSuperEduc;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // Click routes to BtnSuperEduc_Click, which sits in the GroupSuperint ribbon bar.
                EventHandler eventHandler = BtnSuperEduc_Click;
                var withEventsField_BtnSuperEduc = _BtnSuperEduc;
                if (withEventsField_BtnSuperEduc != null)
                {
                    withEventsField_BtnSuperEduc.Click -= eventHandler;
                }

                _BtnSuperEduc = value;
                withEventsField_BtnSuperEduc = _BtnSuperEduc;
                if (withEventsField_BtnSuperEduc != null)
                {
                    withEventsField_BtnSuperEduc.Click += eventHandler;
                }
            }
        }
        internal virtual ItemContainer ItemContainer15 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] get; [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)] set; }
        /// <summary>
        /// Renaming ButtonX22_Click must update this setter. A search for ButtonX21_Click finds
        /// nothing, because the pairing is made by the assignment inside this setter, not by the
        /// name.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonX ButtonX21
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ButtonX21;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // The ButtonX21 property is wired to ButtonX22_Click. Clicking this control runs
                // that method.
                EventHandler eventHandler = ButtonX22_Click;
                var withEventsField_ButtonX21 = _ButtonX21;
                if (withEventsField_ButtonX21 != null)
                {
                    withEventsField_ButtonX21.Click -= eventHandler;
                }

                _ButtonX21 = value;
                withEventsField_ButtonX21 = _ButtonX21;
                if (withEventsField_ButtonX21 != null)
                {
                    withEventsField_ButtonX21.Click += eventHandler;
                }
            }
        }

        /// <summary>
        /// The short attribute form used from here on means the same as the fully qualified form
        /// above, because System.Diagnostics and System.Runtime.CompilerServices are imported.
        /// </summary>
        internal virtual ComboBox cmbEstadoAprobacionOrden { [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] get; [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual LabelX lblEstadoAprobacionOrden { [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] get; [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set; }



        /// <summary>
        /// Of the CyV controls here, only TxtNDoctoCyV gets a handler. The combo box and the labels
        /// are only stored.
        /// </summary>
        internal virtual ComboBox CmbEstadoPagoCyV { [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] get; [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual LabelX LabelX86 { [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] get; [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set; }
        internal virtual LabelX LblNumDocCyV { [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] get; [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set; }
        /// <summary>
        /// TxtNDoctoCyV is a DevComponents IntegerInput. Its KeyDown handler runs for each key
        /// pressed while the input has focus, including keys that leave the number unchanged.
        /// </summary>
        internal virtual DevComponents.Editors.IntegerInput TxtNDoctoCyV
        {
            [DebuggerNonUserCode]
            get
            {
                return _TxtNDoctoCyV;
            }

            // The attributes are listed in a different order than on the button setters, with the
            // same effect. This setter also takes the form lock.
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // This control is wired on KeyDown rather than Click, so the handler must have the
                // KeyEventHandler signature.
                KeyEventHandler eventHandler = TxtNDoctoCyV_KeyDown;
                var withEventsField_TxtNDoctoCyV = _TxtNDoctoCyV;
                if (withEventsField_TxtNDoctoCyV != null)
                {
                    // Unhooking uses the same method group. A KeyDown handler left on a replaced
                    // input would keep firing.
                    withEventsField_TxtNDoctoCyV.KeyDown -= eventHandler;
                }

                // The setter does not touch the input's value, so a replacement IntegerInput keeps
                // whatever number it already holds.
                _TxtNDoctoCyV = value;
                withEventsField_TxtNDoctoCyV = _TxtNDoctoCyV;
                if (withEventsField_TxtNDoctoCyV != null)
                {
                    withEventsField_TxtNDoctoCyV.KeyDown += eventHandler;
                }
            }
        }

        /// <summary>
        /// BtnReporteIVA_Click must take (object, EventArgs) for the EventHandler conversion in
        /// this setter. Changing its parameters breaks this setter at compile time.
        /// </summary>
        internal virtual DevComponents.DotNetBar.ButtonItem BtnReporteIVA
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _BtnReporteIVA;
            }

            [MethodImpl(MethodImplOptions.Synchronized), System.Diagnostics.DebuggerNonUserCode()]
            set
            {
                // Click routes to BtnReporteIVA_Click, following the same unhook-then-hook
                // pattern.
                EventHandler eventHandler = BtnReporteIVA_Click;
                var withEventsField_BtnReporteIVA = _BtnReporteIVA;
                if (withEventsField_BtnReporteIVA != null)
                {
                    withEventsField_BtnReporteIVA.Click -= eventHandler;
                }

                _BtnReporteIVA = value;
                withEventsField_BtnReporteIVA = _BtnReporteIVA;
                if (withEventsField_BtnReporteIVA != null)
                {
                    withEventsField_BtnReporteIVA.Click += eventHandler;
                }
            }
        }

        /// <summary>
        /// Like the accessors, this handler is marked as non-user code, so with Just My Code
        /// enabled the debugger steps over it when Load is raised.
        /// </summary>
        [DebuggerNonUserCode()]
        private void FrmMenuPrincipal_Load(object sender, EventArgs e)
        {
            // Show is called from within Load, which runs before the form's first display, and the
            // Shown event follows later.
            this.Show();
        }
    }
}
