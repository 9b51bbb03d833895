// Avisos del sistema: los globos de la esquina (Mensaje_Balloom), la ventana de alerta y los
// mensajes de PeldarexMsgAlerta y MdlNotify.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Contabilidad
{
    /// <summary>Globo en la esquina inferior derecha de la pantalla que se cierra solo.</summary>
    public class BalloonBase : Form
    {
        private readonly Label LblTitulo = new Label();
        private readonly Label LblMensaje = new Label();
        private readonly Timer TmrCierre = new Timer();

        public BalloonBase()
        {
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ShowInTaskbar = false;
            TopMost = true;
            StartPosition = FormStartPosition.Manual;
            Size = new Size(320, 110);
            LblTitulo.Dock = DockStyle.Top;
            LblTitulo.Height = 22;
            LblTitulo.Font = new Font(Font, FontStyle.Bold);
            LblMensaje.Dock = DockStyle.Fill;
            Controls.Add(LblMensaje);
            Controls.Add(LblTitulo);
            // Se oculta (no Close): mientras otra ventana es modal, Mono no cierra las demas.
            TmrCierre.Tick += (s, e) => { TmrCierre.Stop(); Hide(); };
        }

        public void Mostrar(Form owner, string titulo, string mensaje, int segundos)
        {
            LblTitulo.Text = titulo;
            LblMensaje.Text = mensaje;
            Rectangle area = Screen.PrimaryScreen.WorkingArea;
            Location = new Point(area.Right - Width - 8, area.Bottom - Height - 8);
            TmrCierre.Interval = Math.Max(1, segundos) * 1000;
            if (!Visible)
                Show();
            TmrCierre.Stop();
            TmrCierre.Start();
        }
    }

    public class BalloonInfo : BalloonBase
    {
        public BalloonInfo() { Name = "BalloonInfo"; }
    }

    public class BalloonAlert : BalloonBase
    {
        public BalloonAlert() { Name = "BalloonAlert"; }
    }

    public class BalloonError : BalloonBase
    {
        public BalloonError() { Name = "BalloonError"; }
    }

    public class BalloonCierre : BalloonBase
    {
        public BalloonCierre() { Name = "BalloonCierre"; }
    }

    /// <summary>Ventana de alerta con titulo, mensaje y el tipo de aviso.</summary>
    public class alertForm : Form
    {
        public enum enumTipoVentana
        {
            Informacion,
            Alerta,
            Error
        }

        public alertForm(string titulo, string mensaje, enumTipoVentana tipo)
        {
            Text = titulo;
            StartPosition = FormStartPosition.CenterScreen;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            Size = new Size(340, 150);
            Label lbl = new Label { Dock = DockStyle.Fill, Text = mensaje, TextAlign = ContentAlignment.MiddleCenter };
            if (tipo == enumTipoVentana.Error)
                lbl.ForeColor = Color.DarkRed;
            Controls.Add(lbl);
        }
    }

    public static class PeldarexMsgAlerta
    {
        public enum EIconoMSG { Informacion, Alerta, Error }
        public enum EBotonesMSG { Ok, SiNo }

        public static DialogResult Mensaje(string titulo, string mensaje, EIconoMSG icono, EBotonesMSG botones)
        {
            MessageBoxIcon i = icono == EIconoMSG.Error ? MessageBoxIcon.Error : icono == EIconoMSG.Alerta ? MessageBoxIcon.Exclamation : MessageBoxIcon.Information;
            return MessageBox.Show(mensaje, titulo, botones == EBotonesMSG.SiNo ? MessageBoxButtons.YesNo : MessageBoxButtons.OK, i);
        }
    }

    public static class MdlNotify
    {
        public enum _TipoNotificacion { informacion, alerta, borrar }

        /// <summary>Aviso al usuario (con registro en el log).</summary>
        public static void ShowNotificationPrivate(string titulo, string mensaje, _TipoNotificacion tipo)
        {
            MdlVariables.Log(MdlVariables.dirdellog, titulo + ": " + mensaje);
            MessageBox.Show(mensaje, titulo, MessageBoxButtons.OK, tipo == _TipoNotificacion.informacion ? MessageBoxIcon.Information : MessageBoxIcon.Exclamation);
        }
    }

    public static class Imagenes
    {
        /// <summary>La imagen del sistema (en blanco: la original no esta en el repositorio).</summary>
        public static Image Sistema()
        {
            return new Bitmap(32, 32);
        }
    }
}
