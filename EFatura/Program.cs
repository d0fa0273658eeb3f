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
            Application.Run(new frmGiris());
        }
    }
}
