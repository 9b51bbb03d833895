/*
 * Makes a group of CheckBoxes act like radio buttons. Each instance adds one box to a static list
 * shared by all instances. Each box's CheckedChanged handler unchecks the previously checked box,
 * then rescans so one box stays checked, falling back to the first box.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Contabilidad
{
    public class CheckBoxToRadioButton
    {
        private static bool permiso;
        private static List<CheckBox> elementos = new List<CheckBox>();
        private static int elementoTrue = 0;

        public CheckBoxToRadioButton(CheckBox elemento)
        {
            elementos.Add(elemento);
            elemento.CheckedChanged += this.Actualizar;
            // Checking the first box raises Actualizar while permiso is still false, so the
            // handler ignores it; permiso is enabled only afterwards.
            if (elementos.Count == 1)
            {
                elementos[0].Checked = true;
                permiso = true;
            }
        }

        public void Destructor()
        {
            elementos.Clear();
            elementoTrue = 0;
        }

        private void verificar()
        {
            try
            {
                int num;
                num = 0;
                foreach (CheckBox checkBox in elementos)
                {
                    if (checkBox.Checked)
                    {
                        num++;
                        elementoTrue = elementos.IndexOf(checkBox);
                    }
                }
                // For example, unchecking the only checked box at index 2 leaves num at 0, so the
                // first box is checked again.
                if (num == 0)
                {
                    elementos[0].Checked = true;
                    elementoTrue = 0;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        public void Actualizar(object sender, EventArgs e)
        {
            try
            {
                if (!permiso)
                    return;
                // Cleared so that the Checked changes made here re-enter this handler and return
                // at once.
                permiso = false;
                elementos[elementoTrue].Checked = false;
                this.verificar();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
            finally
            {
                permiso = true;
            }
        }
    }
}
