using System;
using System.Windows.Forms;

namespace EFatura
{
    static class Program
    {
        /// <summary>
        /// The program starts at the login form; the main menu opens from it.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            ApplicationContext baslangic = new ApplicationContext(new frmGiris());
            // Mono's Application.Exit, called from the main menu (a dialog), closes every form but
            // leaves this loop waiting for a quit sent to the closed login form: it ends here once
            // no form is left.
            Application.Idle += delegate
            {
                if (Application.OpenForms.Count == 0)
                {
                    baslangic.MainForm = null;
                    Application.ExitThread();
                }
            };
            Application.Run(baslangic);
        }
    }
}
