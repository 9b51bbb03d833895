/*
 * Shows the message of each thread exception it receives, except those whose Source mentions one
 * report library.
 */
using System;
using System.Threading;
using System.Windows.Forms;

namespace Contabilidad
{
    class ExceptionHandler
    {

        public ExceptionHandler()
        {
        }

        public void OnThreadException(object Sender, ThreadExceptionEventArgs e)
        {
            if(!e.Exception.Source.Contains("Stimulsoft"))
                MessageBox.Show(e.Exception.Message);
        }

    }
}
