// Start of the XML signer: frmMain reads its command (export_smartcards FILE, sign_xmlfile BATCHFILE) itself.
using System;
using System.Windows.Forms;

namespace eFatura
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new frmMain());
        }
    }
}
