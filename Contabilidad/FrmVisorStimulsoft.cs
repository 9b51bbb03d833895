/*
 * Hosts a report viewer that fills a maximized window and turns double-clicks on report text cells
 * into navigation to other screens. The clicked cell's tag decides the route. Tags containing
 * OPENDOC go to AbrirDoc, which splits on '@' and branches on the second field: it can send an
 * open command over a named pipe, open a purchase/sale document, build a grouped report, or open a
 * notes form. On the report named "Balance General", other tags feed a ledger form. Any other
 * report opens a voucher form. Before creating a form, several branches scan Application.OpenForms
 * and bring back a matching one instead. Enter refreshes the report and F6 recompiles it.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.IO.Pipes;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Stimulsoft.Report;
using Stimulsoft.Report.Components;
using Stimulsoft.Report.Dictionary;
using Stimulsoft.Report.Print;
using Stimulsoft.Report.Viewer;

namespace Contabilidad
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class FrmVisorStimulsoft : Form
    {
        private System.ComponentModel.IContainer components;

        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The try/finally makes base.Dispose run even if disposing the contained components
            // throws.
            try
            {
                if (disposing && components is not null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Creates the viewer, docks it to fill the form, starts it with no report and maximizes
        /// the window; the viewer is assigned through the StiViewerControl1 property, so its event
        /// handlers are attached by the setter.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            StiViewerControl1 = new StiViewerControl();
            SuspendLayout();
            StiViewerControl1.AllowDrop = true;
            StiViewerControl1.Dock = DockStyle.Fill;
            StiViewerControl1.IgnoreApplyStyle = false;
            StiViewerControl1.Location = new Point(0, 0);
            StiViewerControl1.Name = "StiViewerControl1";
            StiViewerControl1.PageViewMode = StiPageViewMode.SinglePage;
            StiViewerControl1.Report = null;
            StiViewerControl1.RightToLeft = RightToLeft.No;
            StiViewerControl1.ShowZoom = true;
            StiViewerControl1.Size = new Size(817, 457);
            StiViewerControl1.TabIndex = 0;
            AutoScaleDimensions = new SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(817, 457);
            Controls.Add(StiViewerControl1);
            Name = "FrmVisorStimulsoft";
            ShowIcon = false;
            Text = "FrmVisorStimulsoft";
            WindowState = FormWindowState.Maximized;
            ResumeLayout(false);
        }

        /// <summary>
        /// Backing field; it is only written through the property below, so handler wiring always
        /// follows the current viewer.
        /// </summary>
        private StiViewerControl _StiViewerControl1;

        internal virtual StiViewerControl StiViewerControl1
        {
            get => _StiViewerControl1;

            // The synchronized setter detaches the four handlers from the previous viewer before
            // attaching them to the new one, so swapping controls never leaves handlers on the old
            // instance or doubles them; assigning null only detaches.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = StiViewerControl1_Close;
                EventHandler handler1 = StiViewerControl1_ClickComponent;
                EventHandler handler2 = StiViewerControl1_DoubleClickComponent;
                KeyPressEventHandler handler3 = StiViewerControl1_KeyPress;
                var temp = _StiViewerControl1;
                if (temp is not null)
                {
                    temp.Close -= handler;
                    temp.ClickComponent -= handler1;
                    temp.DoubleClickComponent -= handler2;
                    temp.KeyPress -= handler3;
                }

                _StiViewerControl1 = value;
                temp = _StiViewerControl1;
                if (temp is not null)
                {
                    temp.Close += handler;
                    temp.ClickComponent += handler1;
                    temp.DoubleClickComponent += handler2;
                    temp.KeyPress += handler3;
                }
            }
        }
        /// <summary>
        /// Read by the GRU branch of AbrirDoc on every open viewer of this form type to find one
        /// already showing the same group key; a null id never matches.
        /// </summary>
        public string id;

        public FrmVisorStimulsoft()
        {
            // The form's own Enter handler is attached here, while the viewer's handlers are
            // attached later by the property setter inside InitializeComponent.
            KeyPress += FrmVisorStimulsoft_KeyPress;
            InitializeComponent();
        }

        /// <summary>
        /// Closing the viewer closes this whole window.
        /// </summary>
        private void StiViewerControl1_Close(object sender, EventArgs e)
        {
            Close();
        }

        private void StiViewerControl1_ClickComponent(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Metodo para abrir mayor de la cuenta seleccionada en el informe balance general
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void StiViewerControl1_DoubleClickComponent(object sender, EventArgs e)
        {
            // Only text components are handled; double-clicks on any other report component do
            // nothing.
            if (sender is StiText)
            {
                var k = new StiText();
                k = (StiText)sender;
                // The null check keeps ToString from being called on a cell without a tag.
                if (!Information.IsNothing(k.TagValue))
                {
                    string[] Datos = new string[11];
                    string[] Retorno;
                    string Tag = "";
                    Tag = k.TagValue.ToString();
                    // OPENDOC tags are routed before the report name is checked, so they work on
                    // any report. For example, a tag shaped "OPENDOC@VEN@x@a@b" reaches AbrirDoc
                    // with type VEN.
                    if (Tag.Contains("OPENDOC"))
                    {
                        AbrirDoc(Tag);
                        return;
                    }
                    string Reporte;
                    Reporte = k.Report.ReportName;
                    var withBlock = Reporte;
                    // Exact, case-sensitive comparison; a null report name becomes empty here and
                    // falls through to the voucher branch.
                    if ((withBlock ?? "") == ("Balance General" ?? ""))
                    {
                        if ((Tag ?? "") != "")
                        {
                            // Datos is replaced by the split result, so the ledger receives
                            // exactly as many '-' fields as the tag holds. Imprimir runs after
                            // Show.
                            Retorno = Tag.Split('-');
                            Datos = Retorno;
                            var frmMayor = new FrmLibroMayor();
                            frmMayor.Show();
                            frmMayor.Imprimir(Datos);
                        }
                    }
                    else if ((Tag ?? "") != "")
                    {
                        // '@' wins as separator when present, so "A-B@C" gives ["A-B", "C"] and
                        // the '-' is kept inside the first field.
                        if ((Tag.ToString().Contains("@")))
                            Retorno = Tag.Split('@');
                        else
                        {
                            Retorno = Tag.Split('-');
                        }

                        // Copies at most four fields into the 11-slot array and leaves the rest
                        // null. For example, "10-20" gives Datos[0]="10", Datos[1]="20" and
                        // Datos[2..10]=null.
                        if (Retorno.Length >= 1)
                            Datos[0] = Retorno[0];
                        if (Retorno.Length >= 2)
                            Datos[1] = Retorno[1];
                        if (Retorno.Length >= 3)
                            Datos[2] = Retorno[2];
                        if (Retorno.Length >= 4)
                            Datos[3] = Retorno[3];
                        // The shared flag is raised before the voucher form is built; the form
                        // gets its data through Tag.
                        MdlVariables.abrir_comprobante = true;
                        var fr = new frmComprobante();
                        fr.Tag = Datos;
                        fr.Show();
                    }
                }
            }
        }

        private void FrmVisorStimulsoft_KeyPress(object sender, KeyPressEventArgs e)
        {
            // The form and the viewer both map Enter to a refresh, so the report refreshes
            // whichever of them receives the key.
            if (e.KeyChar == '\r')
                StiViewerControl1.Report.InvokeRefreshViewer();
        }


        private void StiViewerControl1_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == '\r')
                StiViewerControl1.Report.InvokeRefreshViewer();
        }

        /// <summary>
        /// F6 while the viewer is visible recompiles the report and returns false without default
        /// key processing; every other key, or F6 while hidden, goes to the base handler. The
        /// single &amp; evaluates both sides.
        /// </summary>
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            bool ProcessCmdKeyRet = default;
            if (StiViewerControl1.Visible & keyData == Keys.F6)
                StiViewerControl1.Report.Compile();
            else
            {
                ProcessCmdKeyRet = base.ProcessCmdKey(ref msg, keyData);
            }

            return ProcessCmdKeyRet;
        }

        /// <summary>
        /// Splits the tag on '@'. Field 1 is the document type, and fields 2 to 6 are read
        /// depending on that type. Every path returns the untouched default, so the caller gets
        /// null.
        /// </summary>
        private object AbrirDoc(string tag)
        {
            object AbrirDocRet = default;
            string[] doc = tag.Split('@');
            string tipo = doc[1];
            // The trimmed type selects the branch; any other value matches no case and nothing is
            // opened.
            switch ((tipo.Trim() ?? ""))
            {
                // Fields 3 and 4, trimmed, become datos[0] and datos[1], which AbrirDocumentoVenta
                // reads as the SII code and the document number.
                case "VEN":
                    {
                        var datos = new string[5];
                        datos[0] = doc[3].Trim();
                        datos[1] = doc[4].Trim();
                        AbrirDocumentoVenta(datos);
                        break;
                    }

                case "CYV":
                case "VYC":
                    {
                        // Documentos de compra y Venta
                        var doc2 = new ClscyvEncabezado(MdlVariables.StrCon);
                        // CYV sets tipo_ingreso to 1 and VYC sets it to 2.
                        if ((tipo.Trim() ?? "") == ("CYV" ?? ""))
                            doc2.tipo_ingreso = 1;
                        else
                        {
                            doc2.tipo_ingreso = 2;
                        }

                        // Fields 2, 3 and 4 are parsed to numbers; a non-numeric field throws a
                        // conversion exception out of the double-click handler.
                        doc2.Rut = Conversions.ToInteger(doc[2].Trim());
                        doc2.tipo_documento = Conversions.ToInteger(doc[3].Trim());
                        doc2.num_documento = Conversions.ToLong(doc[4].Trim());
                        // A form is opened only if the header is found.
                        if (doc2.Leer_Documento())
                        {
                            var frm = new FrmDocumentoscyv();
                            var fr = new Form();
                            // Looks for an open FrmDocumentoscyv showing the same period, month,
                            // document type and number. The combo index is zero-based, hence the
                            // +1 against Mes. If one matches, it is shown and activated, and no
                            // new form is created.
                            foreach (Form currentFr in Application.OpenForms)
                            {
                                fr = currentFr;
                                if ((fr.Name ?? "") == (My.MyProject.Forms.FrmDocumentoscyv.Name ?? ""))
                                {
                                    frm = (FrmDocumentoscyv)fr;
                                    if ((frm.TxtPeriodo.Value == new decimal(doc2.Periodo)) && (frm.CmbMes.SelectedIndex + 1 == doc2.Mes) && Operators.ConditionalCompareObjectEqual(frm.Cmb_TipoDocto.SelectedValue, doc2.tipo_documento, false) && Conversions.ToDouble(frm.txtNuminv.Text) == doc2.num_documento)
                                    {
                                        fr.Show();
                                        fr.Activate();
                                        return AbrirDocRet;
                                    }
                                }
                            }

                            // Eight slots, of which six are filled in the order month, period,
                            // tipo_ingreso, type, correlativo, number; slots 6 and 7 stay null.
                            // The array reaches the new form through Tag.
                            var New = new string[8];
                            New[0] = doc2.Mes.ToString();
                            New[1] = doc2.Periodo.ToString();
                            New[2] = doc2.tipo_ingreso.ToString();
                            New[3] = doc2.tipo_documento.ToString();
                            New[4] = doc2.correlativo.ToString();
                            New[5] = doc2.num_documento.ToString();
                            MdlVariables.abrir_comprobante = true;
                            frm = new FrmDocumentoscyv();
                            frm.Tag = New;
                            frm.Show();
                        }

                        break;
                    }

                case "GRU":
                    {
                        // Fields 2 to 6 fill the first five of eleven slots. Join turns the six
                        // null slots into empty text, so the fields a, b, c, d, e give the key
                        // "a@b@c@d@e@@@@@@".
                        var datosGrupo = new string[11];
                        datosGrupo[0] = doc[2].Trim();
                        datosGrupo[1] = doc[3].Trim();
                        datosGrupo[2] = doc[4].Trim();
                        datosGrupo[3] = doc[5].Trim();
                        datosGrupo[4] = doc[6].Trim();
                        var Id = string.Join("@", datosGrupo);
                        // Scans open forms that share this form's name, including this one, and
                        // reactivates the viewer whose id equals the key.
                        foreach (Form currentFr1 in Application.OpenForms)
                        {
                            var fr = currentFr1;
                            if ((fr.Name ?? "") == (Name ?? ""))
                            {
                                if (((FrmVisorStimulsoft)fr).id is not null)
                                {
                                    if ((Id ?? "") == (((FrmVisorStimulsoft)fr).id ?? ""))
                                    {
                                        fr.Show();
                                        fr.Activate();
                                        return AbrirDocRet;
                                    }
                                }
                            }
                        }

                        // With no matching viewer, asks the main menu to build report 10 from the
                        // group data.
                        My.MyProject.Forms.FrmMenuPrincipal.Informe(10, null, datosGrupo);
                        break;
                    }

                case "NOT":
                    {
                        // Field 6 decides the action: a negative value does nothing, zero opens or
                        // reuses an IFRS notes form keyed by field 4, and a positive value calls
                        // Leer_Archivo on the default notes form with that number.
                        if (Conversions.ToDouble(doc[6]) >= 0.0)
                        {
                            if (Conversions.ToDouble(doc[6]) == 0.0)
                            {
                                // Ifrs
                                FrmNotasIfrs frm;
                                foreach (Form currentFr2 in Application.OpenForms)
                                {
                                    var fr = currentFr2;
                                    if ((fr.Name ?? "") == (My.MyProject.Forms.FrmNotasIfrs.Name ?? ""))
                                    {
                                        // An open notes form whose code equals field 4 is reused
                                        // instead of creating another.
                                        if (Conversions.ToDouble(doc[4]) == ((FrmNotasIfrs)fr).TxtCodigo.Value)
                                        {
                                            fr.Show();
                                            fr.Activate();
                                            return AbrirDocRet;
                                        }
                                    }
                                }

                                frm = new FrmNotasIfrs();
                                frm.TxtCodigo.Value = Conversions.ToInteger(doc[4]);
                                // Tag is set to 1 before Show, so the new form can read it when it
                                // loads.
                                frm.Tag = 1;
                                frm.Show();
                            }
                            else
                            {
                                My.MyProject.Forms.FrmNotasIfrs.Leer_Archivo(true, false, Conversions.ToInteger(doc[6]));
                            }
                        }

                        break;
                    }
            }

            return AbrirDocRet;
        }

        /// <summary>
        /// Esta Funcion sera utilizada para ir a abril un documento de venta desde un informe Stimul
        /// </summary>
        /// <param name="datos">
        /// Cadena de datos
        /// </param>
        private void AbrirDocumentoVenta(string[] datos)
        {
            // Resolves the SII code into a group and a document code, then reads the document
            // header to get its end number. It sends one OPEN command line to the sales process
            // over a local named pipe, whose name includes the company rut, and reads the replies.
            // Any failure, including a lookup, a parse or the pipe connection, is logged with a
            // message asking the user to open the sales system.
            int TipoDoc;
            int CodDoc;
            long NumDoc;
            try
            {
                var docSii = new Cls_MDocumentos(MdlVariables.StrCon);
                docSii.CodSII = datos[0].Trim();
                docSii.BuscaCodSII();
                TipoDoc = Conversions.ToInteger(docSii.Grupo);
                CodDoc = Conversions.ToInteger(docSii.coddoc);
                NumDoc = Conversions.ToLong(datos[1].Trim());
                var docInv = new ClsEncabezado(MdlVariables.StrCon);
                docInv.grudoc = TipoDoc.ToString();
                docInv.coddoc = CodDoc.ToString();
                docInv.numinv = NumDoc.ToString();
                MdlVariables.codigodoc = docInv.coddoc;
                docInv.Leer();
                // A non-numeric end number is replaced with "0", so the command's last field is
                // always numeric.
                if (!Information.IsNumeric(docInv.numinvfin))
                    docInv.numinvfin = 0.ToString();
                var sSocket = "Ventas y Distribucion - " + MdlVariables.rutempresa;
                bool nError = false;
                // "." names the local machine. Connect waits up to 1500 ms and throws if no server
                // is listening; the catch below handles that.
                var loClient = new NamedPipeClientStream(".", sSocket, PipeDirection.InOut, PipeOptions.None);
                // Trato de conectarme con el proceso de Ventas
                if (!loClient.IsConnected)
                    loClient.Connect(1500);
                var loReader = new StreamReader(loClient);
                var loWriter = new StreamWriter(loClient);
                // AutoFlush pushes the command through the pipe at once, before the blocking reads
                // that follow.
                loWriter.AutoFlush = true;
                string Resp;
                // Fields are joined with '@'. For example, CodDoc 5, TipoDoc 2, SII code "33",
                // number "100" and end "0" give "OPEN@CON@5@2@33@100@0".
                Resp = "OPEN@CON@" + CodDoc + "@" + TipoDoc + "@" + docSii.CodSII + "@" + docInv.numinv + "@" + docInv.numinvfin;

                // Le envío al servidor el comando y espero datos de respuesta  
                loWriter.WriteLine(Resp);
                string sCmd;
                // Each ReadLine blocks until the server sends a line or closes the pipe, and
                // returns null after closing.
                sCmd = loReader.ReadLine();
                sCmd = sCmd = loReader.ReadLine();
                loClient.Close();
            }
            catch (Exception ex0)
            {
                MdlVariables.Log(MdlVariables.dirdellog, string.Format("ERROR – ‘{0}’", "Debe Abrir Sistema de Ventas "), ex0.StackTrace.ToString(), true, MessageBoxIcon.Exclamation, "Error Al Buscar Cuenta");
            }
        }
    }
}
